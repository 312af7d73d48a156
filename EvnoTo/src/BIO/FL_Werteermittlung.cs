/*
 * Computes yearly figures of a customer's income gap: the net wage for the current year, existing
 * and open Krankentagegeld cover, and the pension from existing BU and Erwerbsunfaehigkeit cover
 * plus the GRV Erwerbsminderungsrente. It also derives capital needs over two horizons. Calculate
 * must run first; the getters only return the fields it sets and give zero before that. Monthly
 * scenario amounts are multiplied by 12, while the GRV pension values are added as returned.
 */
using EvnoTo.BIO.Model.SzenarioDaten;
using EvnoTo.BIO.Types.Enum;
using ZaldeNor.GRV.Input;
using Common_Base.Application;
using Common_Core.Model.Adapter.GRV;
using Common_Core.Model.Adapter.GRV.Input;
using Common_Core.Model.Kundendaten;
using Common_Core.Module;

namespace EvnoTo.BIO
{
	public class FL_Werteermittlung
	{
		private decimal skvKapitalbedarf15Jahre;
		private decimal skvKapitalbedarf2Jahre;
		private decimal skvLohnfortzahlungArbG;
		private decimal skvLueckemonatlich;
		private decimal skvLueckemonatlich72Wochen;
		private decimal skvNettoversorgung72Wochen;
		private decimal skvRentenzahlung;
		
		public void Calculate(Kunde kunde)
		{
			// Monthly net wage after wage tax at the calculation date, times 12, which serves as
			// the yearly base for getNettolohnAktuellesJahr.
			decimal lohnjahr = ModulEinkommen.getNettoLohnNachLohnsteuer(kunde, default(Common_Base_Calc.Types.Enums.VIPA), Common_Base.Application.AppContextProvider.getApplicationContext().getBerechnungsdatum()) * 12;
			decimal nettolohnAktuellesJahr = ModulEinkommen.getNettolohnAktuellesJahr(kunde.getInteressent(), lohnjahr);
			BIOSzenario bIOSzenario = ((BIOSzenario) kunde.getSzenario());
			Erwebsminderungsrente erwerbsminderungsArt = bIOSzenario.getArbeitskraftabsicherung().getErwerbsminderungsArt();
			decimal bestehendeAbsicherung = bIOSzenario.getBUS().getBestehendeAbsicherung();
			decimal erwerbsUnfAbsicherung = bIOSzenario.getErwerbsunfaehigkeit().getBestehendeAbsicherung();
			IInputGRV inputGRV = new InputGRV(kunde, default(Common_Base_Calc.Types.Enums.VIPA));
			GRVService gRVService = new GRVService(inputGRV);
			ZaldeNor.GRV.Output.IOutputGRV outputGRV = gRVService.getOutputGRV();
			decimal volleErwerbsminderungsrente = outputGRV.getVolleErwerbsminderungsrente();
			decimal teilweiseErwerbsminderungsrente = outputGRV.getTeilweiseErwerbsminderungsrente();
			// The open disability cover depends on both GRV pensions, and the monthly result is
			// made yearly.
			decimal OffeneErwerbsunfAbosicherung = bIOSzenario.getErwerbsunfaehigkeit().getOffeneAbsicherungCL(volleErwerbsminderungsrente, teilweiseErwerbsminderungsrente) * 12;
			decimal bestehendeGewRenteKT = bIOSzenario.getKrankentagegeld().getBestehendeAbsicherunggesamt() * 12;
			decimal offeneKTAbsicherung = bIOSzenario.getKrankentagegeld().getOffeneAbsicherung() * 12;
			skvLohnfortzahlungArbG = nettolohnAktuellesJahr;
			skvNettoversorgung72Wochen = bestehendeGewRenteKT;
			skvLueckemonatlich72Wochen = offeneKTAbsicherung;
			// Only volle selects the full pension; every other kind takes the partial one.
			if(erwerbsminderungsArt == Erwebsminderungsrente.volle)
			{
				skvRentenzahlung = bestehendeAbsicherung * 12 + erwerbsUnfAbsicherung * 12 + volleErwerbsminderungsrente;
			}
			else
			{
				skvRentenzahlung = bestehendeAbsicherung * 12 + erwerbsUnfAbsicherung * 12 + teilweiseErwerbsminderungsrente;
			}
			skvLueckemonatlich = OffeneErwerbsunfAbosicherung;
			// Worked example: with 1,000 open sick-pay cover and 500 open disability cover, 16.5 ×
			// 1,000 + 6 × 500 = 19,500.
			skvKapitalbedarf2Jahre = 16.5m * skvLueckemonatlich72Wochen + 6 * skvLueckemonatlich;
			// Adds 156 times the open disability cover: with 500 that is 19,500 + 78,000 = 97,500.
			skvKapitalbedarf15Jahre = skvKapitalbedarf2Jahre + 156 * skvLueckemonatlich;
		}

		public decimal getSkvLohnfortzahlungArbG()
		{
			return skvLohnfortzahlungArbG;
		}

		public decimal getSkvLueckemonatlich72Wochen()
		{
			return skvLueckemonatlich72Wochen;
		}

		public decimal getSkvLueckemonatlich()
		{
			return skvLueckemonatlich;
		}

		public decimal getSkvKapitalbedarf2Jahre()
		{
			return skvKapitalbedarf2Jahre;
		}

		public decimal getSkvKapitalbedarf15Jahre()
		{
			return skvKapitalbedarf15Jahre;
		}

		public decimal getSkvNettoversorgung72Wochen()
		{
			return skvNettoversorgung72Wochen;
		}

		public decimal getSkvRentenzahlung()
		{
			return skvRentenzahlung;
		}
	}
}
