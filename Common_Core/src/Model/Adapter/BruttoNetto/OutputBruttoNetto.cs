/*
 * Holds the results of a gross-to-net run: gross, net, wage tax, church tax, solidarity surcharge
 * and the KV/PV, RV and AV contributions. Each value is a plain field with a getter and a setter.
 * Nothing is derived here, so net is whatever the caller sets, and any amount never set reads as
 * 0.
 */
namespace Common_Core.Model.Adapter.BruttoNetto
{
	public class OutputBruttoNetto : IOutputBruttoNetto
	{

		/// <summary>
		/// Creates an empty result in which every amount is 0 until the calculation fills it in.
		/// </summary>
		public OutputBruttoNetto()
		{
		}

		private decimal av;
		private decimal brutto;
		private decimal kirchensteuer;
		private decimal kvpv;
		private decimal lohnsteuer;
		private decimal netto;
		private decimal rv;
		private decimal solidaritaetszuschlag;

		public decimal getBrutto()
		{
			return brutto;
		}

		public void setBrutto(decimal value)
		{
			this.brutto = value;
		}

		public decimal getNetto()
		{
			return netto;
		}

		public void setNetto(decimal value)
		{
			this.netto = value;
		}

		public decimal getKirchensteuer()
		{
			return kirchensteuer;
		}

		public void setKirchensteuer(decimal value)
		{
			this.kirchensteuer = value;
		}

		public decimal getSolidaritaetszuschlag()
		{
			return solidaritaetszuschlag;
		}

		public void setSolidaritaetszuschlag(decimal value)
		{
			this.solidaritaetszuschlag = value;
		}

		public decimal getLohnsteuer()
		{
			return lohnsteuer;
		}

		public void setLohnsteuer(decimal value)
		{
			this.lohnsteuer = value;
		}

		public decimal getKVPV()
		{
			return kvpv;
		}

		public void setKVPV(decimal value)
		{
			this.kvpv = value;
		}

		public decimal getRV()
		{
			return rv;
		}

		public void setRV(decimal value)
		{
			this.rv = value;
		}

		public decimal getAV()
		{
			return av;
		}

		public void setAV(decimal value)
		{
			this.av = value;
		}

	}

}
