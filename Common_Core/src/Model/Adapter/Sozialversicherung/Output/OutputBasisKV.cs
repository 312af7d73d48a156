/*
 * Stores three basis-tariff amounts that the calculation library writes through IOutputBasisKV.
 * These are the tariff with subsidy, the tariff without it, and the non-deductible amount. Values
 * are kept exactly as passed, and any field never set reads as zero.
 */
using ZaldeNor.Sozialversicherung.Output;

namespace Common_Core.Model.Adapter.Sozialversicherung.Output {
	public class OutputBasisKV : IOutputBasisKV {
		
		private decimal basistarifMitZuschuss;
		private decimal basistarifOhneZuschuss;
		private decimal nichtabzugsfaehig;
		
		public void setNichtabzugsfaehig(decimal nichtabzugsfaehig1) {
			nichtabzugsfaehig = nichtabzugsfaehig1;
		}
		
		public void setBasistarifOhneZuschuss(decimal p) {
			basistarifOhneZuschuss = p;
		}
		
		public void setBasistarifMitZuschuss(decimal basistarif1) {
			basistarifMitZuschuss = basistarif1;
		}
		
		public decimal getNichtabzugsfaehig() {
			return nichtabzugsfaehig;
		}
		
		public decimal getBasistarifOhneZuschuss() {
			return basistarifOhneZuschuss;
		}
		
		public decimal getBasistarifMitZuschuss() {
			return basistarifMitZuschuss;
		}
	}
}
