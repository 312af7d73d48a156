/*
 * Result holder for the future savings figures: a per-year list, their sum and their average, each
 * written by a setter and read by a getter. Sum and average start at 0, and the list stays null
 * until setErsparnisAltEinkGAlleJahre is called; nothing is derived here.
 */
using EvraRia.Collection.Interfaces;
using Common_Base_Calc.Types.Finance;

namespace Common_Core.Model.Adapter.ZukuenftigeErsparnisAltEinkG
{
	public class OutputZukuenftigeErsparnisAltEinkG : ZaldeNor.ZukuenftigeErsparnisAltEinkG.IOutputZukuenftigeErsparnisAltEinkG
	{
		private decimal durchschnittErsparnisAltEinkG = 0.0M;
		private IListJN<BetragDatum> ersparnisAltEinkGAlleJahre;
		private decimal summeErsparnisAltEinkG = 0.0M;

		/// <summary>
		/// Stores the list reference itself, so later changes to that list show up here.
		/// </summary>
		public void setErsparnisAltEinkGAlleJahre(IListJN<BetragDatum> value)
		{
			this.ersparnisAltEinkGAlleJahre = value;
		}

		public void setSummeErsparnisAltEinkG(decimal value)
		{
			this.summeErsparnisAltEinkG = value;
		}
		public void setDurchschnittErsparnisAltEinkG(decimal value)
		{
			this.durchschnittErsparnisAltEinkG = value;
		}

		public IListJN<BetragDatum> getErsparnisAltEinkGAlleJahre()
		{
			return ersparnisAltEinkGAlleJahre;
		}

		public decimal getSummeErsparnisAltEinkG()
		{
			return summeErsparnisAltEinkG;
		}
		public decimal getDurchschnittErsparnisAltEinkG()
		{
			return durchschnittErsparnisAltEinkG;
		}

		public OutputZukuenftigeErsparnisAltEinkG()
		{

		}
	}
}
