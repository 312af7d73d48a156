/*
 * Adds contribution amounts split by income source to the common OutputSV fields: work income,
 * pension, foreign pension, VBEZ, LAK, wage and other. It also holds two rates and a subsidy
 * value, RV. The calculation fills it through IOutputGKVPV, and callers read the same values back.
 * Nothing here totals, rounds or checks them.
 */
using ZaldeNor.Sozialversicherung.Output;

namespace Common_Core.Model.Adapter.Sozialversicherung.Output {
	public class OutputGKVPV : OutputSV, IOutputGKVPV {
		
		private decimal beitragArbeitseinkommen;
		private decimal beitragRente;
		private decimal beitragRenteAusland;
		private decimal beitragVBEZ;
		private decimal beitragLAK;
		private decimal beitragArbeitsentgelt;
		private decimal beitragSonstige;
		/// <summary>
		/// This field and beitragssatzLAK hold rates, not amounts, so they must not be added to the
		/// beitrag fields when summing contributions.
		/// </summary>
		private decimal beitragssatzRenteAusland;
		/// <summary>
		/// This is a subsidy, not a contribution, and it is stored apart from the beitrag amounts
		/// without being netted against them.
		/// </summary>
		private decimal zuschussRV;
		/// <summary>
		/// This rate belongs with beitragLAK and is set independently. Setting one does not update
		/// the other.
		/// </summary>
		private decimal beitragssatzLAK;
		
		public void setBeitragArbeitseinkommen(decimal beitragArbeitseinkommen1) {
			beitragArbeitseinkommen = beitragArbeitseinkommen1;
		}
		
		public void setBeitragRente(decimal beitragRente1) {
			beitragRente = beitragRente1;
		}
		
		public void setBeitragRenteAusland(decimal beitragRenteAusland1) {
			beitragRenteAusland = beitragRenteAusland1;
		}
		
		public void setBeitragVBEZ(decimal beitragVBEZ1) {
			beitragVBEZ = beitragVBEZ1;
		}
		
		public void setBeitragLAK(decimal beitragLAK1) {
			beitragLAK = beitragLAK1;
		}
		
		public void setBeitragArbeitsentgelt(decimal beitragArbeitsentgelt1) {
			beitragArbeitsentgelt = beitragArbeitsentgelt1;
		}
		
		public void setBeitragSonstige(decimal beitragSonstige1) {
			beitragSonstige = beitragSonstige1;
		}
		
		public void setBeitragssatzRenteAusland(decimal beitragssatzRenteAusland1) {
			beitragssatzRenteAusland = beitragssatzRenteAusland1;
		}
		
		public void setZuschussRV(decimal zuschussRV1) {
			zuschussRV = zuschussRV1;
		}
		
		public void setBeitragssatzLAK(decimal beitragssatzLAK1) {
			beitragssatzLAK = beitragssatzLAK1;
		}
		
		public decimal getBeitragArbeitseinkommen() {
			return beitragArbeitseinkommen;
		}
		
		public decimal getBeitragRente() {
			return beitragRente;
		}
		
		public decimal getBeitragRenteAusland() {
			return beitragRenteAusland;
		}
		
		public decimal getBeitragVBEZ() {
			return beitragVBEZ;
		}
		
		public decimal getBeitragLAK() {
			return beitragLAK;
		}
		
		public decimal getBeitragArbeitsentgelt() {
			return beitragArbeitsentgelt;
		}
		
		public decimal getBeitragSonstige() {
			return beitragSonstige;
		}
		
		public decimal getBeitragssatzRenteAusland() {
			return beitragssatzRenteAusland;
		}
		
		public decimal getZuschussRV() {
			return zuschussRV;
		}
		
		public decimal getBeitragssatzLAK() {
			return beitragssatzLAK;
		}
	}
}
