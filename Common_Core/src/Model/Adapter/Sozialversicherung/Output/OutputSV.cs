/*
 * Base result holder written through IOutputSV. It holds the AN and AG contributions, their total,
 * both rates and both brutto bases. OutputGKVPV inherits these fields, so one object carries both
 * the common and the income-split values.
 */
using ZaldeNor.Sozialversicherung.Output;

namespace Common_Core.Model.Adapter.Sozialversicherung.Output {
	public class OutputSV : IOutputSV {
		private decimal beitragAN;
		private decimal beitragAG;
		/// <summary>
		/// This total is stored on its own and never derived from beitragAN and beitragAG. A
		/// calculator that sets only the two parts leaves it at zero.
		/// </summary>
		private decimal beitragGesamt;
		private decimal beitragssatzAN;
		private decimal beitragssatzAG;
		
		/// <summary>
		/// These are the brutto bases the contributions relate to. They are kept separately from
		/// the rates and amounts.
		/// </summary>
		private decimal bruttoAN;
		private decimal bruttoAG;
		
		public void setBeitragAN(decimal beitragAN1) {
			beitragAN = beitragAN1;
		}
		
		public void setBeitragAG(decimal beitragAG1) {
			beitragAG = beitragAG1;
		}
		
		public void setBeitragGesamt(decimal beitragGesamt1) {
			beitragGesamt = beitragGesamt1;
		}
		
		public void setBeitragssatzAN(decimal beitragssatzAN1) {
			beitragssatzAN = beitragssatzAN1;
		}
		
		public void setBeitragssatzAG(decimal beitragssatzAG1) {
			beitragssatzAG = beitragssatzAG1;
		}
		
		public void setBruttoAN(decimal bruttoAN1) {
			bruttoAN = bruttoAN1;
		}
		
		public void setBruttoAG(decimal bruttoAG1) {
			bruttoAG = bruttoAG1;
		}
		
		public decimal getBeitragAN() {
			return beitragAN;
		}
		
		public decimal getBeitragAG() {
			return beitragAG;
		}
		
		public decimal getBeitragGesamt() {
			return beitragGesamt;
		}
		
		public decimal getBeitragssatzAN() {
			return beitragssatzAN;
		}
		
		public decimal getBeitragssatzAG() {
			return beitragssatzAG;
		}
		
		public decimal getBruttoAN() {
			return bruttoAN;
		}
		
		public decimal getBruttoAG() {
			return bruttoAG;
		}
	}
}
