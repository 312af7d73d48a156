/*
 * Stores four subsidy amounts written through IOutputPKV: KV, PV, KV on pension, and KV on LAK.
 * Each setter keeps its value unchanged, and unset amounts read as zero.
 */
using ZaldeNor.Sozialversicherung.Output;

namespace Common_Core.Model.Adapter.Sozialversicherung.Output {
	public class OutputPKV : IOutputPKV {
		
		private decimal zuschussKV;
		private decimal zuschussKVLAK;
		private decimal zuschussKVRente;
		private decimal zuschussPV;
		
		public void setZuschussKV(decimal zuschussKV1) {
			zuschussKV = zuschussKV1;
		}
		
		public void setZuschussPV(decimal zuschussPV1) {
			zuschussPV = zuschussPV1;
		}
		
		/// <summary>
		/// These two setters reuse the parameter name of setZuschussKV, yet each writes its own
		/// field.
		/// </summary>
		public void setZuschussKVRente(decimal zuschussKV1) {
			this.zuschussKVRente = zuschussKV1;
		}
		
		public void setZuschussKVLAK(decimal zuschussKV1) {
			this.zuschussKVLAK = zuschussKV1;
		}
		
		public decimal getZuschussKV() {
			return zuschussKV;
		}
		
		public decimal getZuschussPV() {
			return zuschussPV;
		}
		
		public decimal getZuschussKVRente() {
			return this.zuschussKVRente;
		}
		
		public decimal getZuschussKVLAK() {
			return this.zuschussKVLAK;
		}
	}
}
