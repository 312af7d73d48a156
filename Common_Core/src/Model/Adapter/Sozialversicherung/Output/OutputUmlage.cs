/*
 * Holds the U1, U2 and U3 levy amounts written through IOutputUmlage. The accessors use underscore
 * names such as setUmlage_U1, unlike the fields, and unset levies read as zero.
 */
using ZaldeNor.Sozialversicherung.Output;

namespace Common_Core.Model.Adapter.Sozialversicherung.Output {
	public class OutputUmlage : IOutputUmlage {
		
		private decimal umlageU1;
		private decimal umlageU2;
		private decimal umlageU3;
		
		public void setUmlage_U1(decimal umlageu1) {
			umlageU1 = umlageu1;
		}
		
		public void setUmlage_U2(decimal umlageu2) {
			umlageU2 = umlageu2;
		}
		
		public void setUmlage_U3(decimal umlageu3) {
			umlageU3 = umlageu3;
		}
		
		public decimal getUmlage_U1() {
			return umlageU1;
		}
		
		public decimal getUmlage_U2() {
			return umlageU2;
		}
		
		public decimal getUmlage_U3() {
			return umlageU3;
		}
	}
}
