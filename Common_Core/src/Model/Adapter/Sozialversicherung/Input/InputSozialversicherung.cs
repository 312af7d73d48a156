/*
 * Builds and holds every social-insurance input part for one person and year, handing each part
 * the employer bAV contribution worked out once. For a married customer, the partner's SV gross
 * comes from a GKV input for the inverted vipa, seeded with this person's own gross. That partner
 * gross is then fed into this person's GKV and PV parts. The partner's PKV amounts reach
 * inputPKV_MitPartner only if the partner is compulsorily insured. setSVBrutto later passes a new
 * gross to the held parts.
 */
using Common_Base_Calc.Types.Enums;
using Common_Base_Calc.Util;
using Common_Base.Application;
using Common_Core.Model.Kundendaten;
using ZaldeNor.Sozialversicherung.Input;
using Common_Core.Module;


namespace Common_Core.Model.Adapter.Sozialversicherung.Input
{
	public class InputSozialversicherung : IInputSozialversicherung
	{
		private readonly Kunde kunde = null;
		
		private readonly VIPA vipa = 0;
		
		private readonly int year = 0;
		
		/// <summary>
		/// All parts are assigned only by the four-argument constructor; the parameterless one
		/// leaves them null, so the getters return null and setSVBrutto would throw.
		/// </summary>
		protected IInputSVAllgemein inputSVAllgemein;
		
		protected IInputAV inputAV;
		
		protected IInputBasisKV inputBasisKV;
		
		protected IInputGKVPV inputGKV;
		
		protected IInputPKV inputPKV;
		
		protected IInputPKV inputPKV_MitPartner;
		
		protected IInputGKVPV inputPV;
		
		protected IInputRV inputRV;
		
		protected IInputUmlage inputUmlage;
		
		public InputSozialversicherung()
		{
		}
		
		/// <summary>
		/// The shorter overloads default the year to the calculation-date year and the pension to
		/// 0.
		/// </summary>
		public InputSozialversicherung(Kunde kunde1, VIPA vipa1) : this(kunde1, vipa1, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), 0)
		{
		}
		
		public InputSozialversicherung(Kunde kunde1, VIPA vipa1, int year1) : this(kunde1, vipa1, year1, 0)
		{
		}
		
		public InputSozialversicherung(Kunde kunde1, VIPA vipa1, decimal rente1) : this(kunde1, vipa1, AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(), rente1)
		{
		}
		
		public InputSozialversicherung(Kunde kunde1, VIPA vipa1, int year1, decimal rente1)
		{
			this.kunde = kunde1;
			this.vipa = vipa1;
			this.year = year1;
			
			decimal _rente = rente1;
			decimal _brutto_Partner = 0;
			
			decimal _bavBeitragUKDZ_AG = ModulBAV.getBAVBeitragUKDZ_AG(kunde, this.getVIPA(), this.getYear());
			
			this.inputSVAllgemein = new InputSVAllgemein(this.getKunde(), this.getVIPA(), year, _bavBeitragUKDZ_AG);
			
			this.inputAV = new InputAV(this.getKunde(), this.getVIPA(), year, _bavBeitragUKDZ_AG);
			
			this.inputRV = new InputRV(this.getKunde(), this.getVIPA(), year, _bavBeitragUKDZ_AG);
			
			// inputPKV never carries partner amounts; only inputPKV_MitPartner does.
			this.inputPKV = new InputPKV(this.getKunde(), this.getVIPA(), year, 0, 0, _bavBeitragUKDZ_AG);
			
			if (this.getKunde().isVerheiratet())
			{
				// This first GKV input uses a partner gross of 0 only so its getSVBrutto can seed
				// the partner's input; it is replaced below. The order matters, because the
				// partner needs this gross and this person's GKV and PV need the partner's.
				this.inputGKV = new InputGKV(this.getKunde(), this.getVIPA(), year, _rente, _bavBeitragUKDZ_AG, _brutto_Partner);
			   // Partner rechnen
			   decimal _bavBeitragUKDZ_AG_Partner = ModulBAV.getBAVBeitragUKDZ_AG(kunde, CommonUtils.invert(this.getVIPA()), this.getYear());
			   // The partner's input is built with a pension of 0.
			   IInputGKVPV _gkv_Partner = new InputGKV(this.getKunde(), CommonUtils.invert(this.getVIPA()), year, 0, _bavBeitragUKDZ_AG_Partner, this.inputGKV.getSVBrutto());
			   this.inputPV = new InputPV(this.getKunde(), this.getVIPA(), year, _rente, _bavBeitragUKDZ_AG, _gkv_Partner.getSVBrutto());
			   this.inputGKV = new InputGKV(this.getKunde(), this.getVIPA(), year, _rente, _bavBeitragUKDZ_AG, _gkv_Partner.getSVBrutto());
			   
			   // Partner KV/PV amounts come from the partner's own PKV input only under
			   // VERSICHERUNGSPFLICHT; otherwise zeros are passed.
			   if (_gkv_Partner.getVersicherungsstatus() == VersicherungsstatusGKVPV.VERSICHERUNGSPFLICHT)
			   {
				   IInputPKV _pkv_Partner = new InputPKV(this.getKunde(), CommonUtils.invert(this.getVIPA()), year, 0, 0, _bavBeitragUKDZ_AG_Partner);
				   this.inputPKV_MitPartner = new InputPKV(this.getKunde(), this.getVIPA(), year, _pkv_Partner.getBeitragKV(), _pkv_Partner.getBeitragPV(), _bavBeitragUKDZ_AG);
			   }
			   else
			   {
					this.inputPKV_MitPartner = new InputPKV(this.getKunde(), this.getVIPA(), year, 0, 0, _bavBeitragUKDZ_AG);
			   }
				
			}
			else
			{
				// Unmarried: every partner-related value is 0.
				this.inputPKV_MitPartner = new InputPKV(this.getKunde(), this.getVIPA(), year, 0, 0, _bavBeitragUKDZ_AG);
				this.inputPV = new InputPV(this.getKunde(), this.getVIPA(), year, _rente, _bavBeitragUKDZ_AG, 0);
				this.inputGKV = new InputGKV(this.getKunde(), this.getVIPA(), year, _rente, _bavBeitragUKDZ_AG, 0);
			}
			
			// The Basis-KV part receives neither the bAV amount nor the pension.
			this.inputBasisKV = new InputBasisKV(this.getKunde(), this.getVIPA(), year);
			this.inputUmlage = new InputUmlage(this.getKunde(), this.getVIPA(), year, _bavBeitragUKDZ_AG);
		}
		
		
		public int getYear()
		{
			int _result = this.year;
			
			return _result;
		}
		
		
		public IInputSVAllgemein getInputSVAllgemein()
		{
			IInputSVAllgemein _result = this.inputSVAllgemein;
			
			return _result;
		}
		
		
		public IInputBasisKV getInputBasisKV()
		{
			IInputBasisKV _result = this.inputBasisKV;
			
			return _result;
		}
		
		
		public IInputAV getInputAV()
		{
			IInputAV _result = this.inputAV;
			
			return _result;
		}
		
		
		public IInputRV getInputRV()
		{
			IInputRV _result = this.inputRV;
			
			return _result;
		}
		
		
		public IInputGKVPV getInputGKV()
		{
			IInputGKVPV _result = this.inputGKV;
			
			return _result;
		}
		
		
		public IInputGKVPV getInputPV()
		{
			IInputGKVPV _result = this.inputPV;
			
			return _result;
		}
		
		
		public IInputPKV getInputPKV()
		{
			IInputPKV _result = this.inputPKV;
			
			return _result;
		}
		
		
		public IInputPKV getInputPKV_MitPartner()
		{
			IInputPKV _result = this.inputPKV_MitPartner;
			
			return _result;
		}
		
		
		public IInputUmlage getInputUmlage()
		{
			IInputUmlage _result = this.inputUmlage;
			
			return _result;
		}
		
		
		/// <summary>
		/// Forwards the gross pay to each part; inputBasisKV is not updated.
		/// </summary>
		public void setSVBrutto(decimal brutto)
		{
			// The partner inputs are constructor locals, so the partner gross held in inputGKV and
			// inputPV stays as computed at construction.
			this.inputSVAllgemein.setSVBrutto(brutto);
			this.inputAV.setSVBrutto(brutto);
			this.inputRV.setSVBrutto(brutto);
			this.inputGKV.setSVBrutto(brutto);
			this.inputPV.setSVBrutto(brutto);
			this.inputPKV.setSVBrutto(brutto);
			this.inputPKV_MitPartner.setSVBrutto(brutto);
			this.inputUmlage.setSVBrutto(brutto);
		}
		
		
		public Krankenversicherung getStatusKrankenversicherung()
		{
			// Read straight from the person's data rather than from any held part.
			Krankenversicherung _result = this.getKunde().getPerson(this.getVIPA()).getSozialversicherungsdaten().getStatusKrankenversicherung();
			
			return _result;
		}
		
		
		public Kunde getKunde()
		{
			Kunde _result = this.kunde;
			
			return _result;
		}
		
		
		public VIPA getVIPA()
		{
			VIPA _result = this.vipa;
			
			return _result;
		}
	}
}
