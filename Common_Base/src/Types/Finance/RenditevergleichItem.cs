/*
 * Mutable holder for one product's entry in a return comparison: three decimal figures and three
 * text labels, each with its own set and get method and no checks on the value. The using
 * directive lets the String name in those methods resolve; it is the same type as string.
 */
using System;

namespace Common_Base.Types.Finance
{
	public class RenditevergleichItem
	{
		private decimal bruttorendite;
		private decimal nettorendite;
		private decimal abgeltungsteuer;
		
		private string bezeichnungRendite;
		private string bezeichnungBruttoRendite;
		
		private string produktname;
		
		
		/// <summary>
		/// Leaves the three decimals at 0 and the three strings null until the setters are called,
		/// so callers can get null labels back from such an instance.
		/// </summary>
		public RenditevergleichItem ()
		{
			
		}
		
		/// <summary>
		/// Passes every argument through its setter instead of writing the fields directly, so
		/// anything a setter does also happens at construction.
		/// </summary>
		public RenditevergleichItem(decimal bruttorendite, decimal nettorendite,
		                            decimal abgeltungsteuer,string bezeichnungRendite, 
		                            string bezeichnungBruttoRendite, string produktname)
		{
			this.setBruttorendite(bruttorendite);
			this.setNettorendite(nettorendite);
			this.setAbgeltungsteuer(abgeltungsteuer);
			this.setBezeichnungRendite(bezeichnungRendite);
			this.setBezeichnungBruttoRendite(bezeichnungBruttoRendite);
			this.setProduktname(produktname);
		}
		
		/// <summary>
		/// Each setter overwrites the previous value and accepts anything, including negative
		/// numbers or null. Because the object is mutable, every holder of a shared instance sees
		/// each change.
		/// </summary>
		public void setBruttorendite(decimal value)
		{
			this.bruttorendite = value;
		}
		
		public decimal getBruttorendite()
		{
			return this.bruttorendite;
		}
		
		public void setNettorendite(decimal value)
		{
			this.nettorendite = value;
		}
		
		public decimal getNettorendite()
		{
			return this.nettorendite;
		}
		
		public void setAbgeltungsteuer(decimal value)
		{
			this.abgeltungsteuer = value;
		}
		
		public decimal getAbgeltungsteuer()
		{
			return this.abgeltungsteuer;
		}
		
		public void setBezeichnungRendite(String value)
		{
			this.bezeichnungRendite = value;
		}
		
		public String getBezeichnungRendite()
		{
			return this.bezeichnungRendite;
		}
		
		public void setBezeichnungBruttoRendite(String value)
		{
			this.bezeichnungBruttoRendite = value;
		}
		
		public String getBezeichnungBruttoRendite()
		{
			return this.bezeichnungBruttoRendite;
		}
		
		
		public void setProduktname(String value)
		{
			this.produktname = value;
		}
		
		public String getProduktname()
		{
			return this.produktname;
		}
		
	}
}
