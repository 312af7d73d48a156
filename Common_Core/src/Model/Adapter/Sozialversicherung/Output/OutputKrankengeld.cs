/*
 * Receives the gross and net sick pay from the calculator that KrankengeldService creates. The
 * service hands this object out afterwards through getOutputKrankengeld.
 */
using ZaldeNor.Sozialversicherung.Output;

namespace Common_Core.Model.Adapter.Sozialversicherung.Output {
	public class OutputKrankengeld : IOutputKrankengeld {
		private decimal bruttoKrankengeld;
		private decimal nettoKrankengeld;
		
		public void setBruttoKrankengeld(decimal bruttoKrankengeld1) {
			bruttoKrankengeld = bruttoKrankengeld1;
		}
		
		public void setNettoKrankengeld(decimal nettoKrankengeld1) {
			nettoKrankengeld = nettoKrankengeld1;
		}
		public decimal getBruttoKrankengeld() {
			return bruttoKrankengeld;
		}
		
		public decimal getNettoKrankengeld() {
			return nettoKrankengeld;
		}
	}
}
