/*
 * Write-only results: a dated BetragDatum series and two decimals, Summe and Durchschnitt. No
 * getters are declared here.
 */
using Common_Base_Calc.Types.Finance;

using EvraRia.Collection.Interfaces;
namespace ZaldeNor.ZukuenftigeErsparnisAltEinkG
{

	public interface IOutputZukuenftigeErsparnisAltEinkG
    {

		void setErsparnisAltEinkGAlleJahre(
                   IListJN<BetragDatum> ersparnisAltEinkGAlleJahre);

		void setSummeErsparnisAltEinkG(
                  decimal summeErsparnisAltEinkG);

		void setDurchschnittErsparnisAltEinkG(
                  decimal durchschnittErsparnisAltEinkG);
	}
}
