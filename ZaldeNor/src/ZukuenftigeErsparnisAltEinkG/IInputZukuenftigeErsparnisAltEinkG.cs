/*
 * Getters only: two decimals, a basis-year value and another, plus one BetragDatum series covering
 * all years.
 */
using Common_Base_Calc.Types.Finance;
using EvraRia.Collection.Interfaces;

namespace ZaldeNor.ZukuenftigeErsparnisAltEinkG {

	public interface IInputZukuenftigeErsparnisAltEinkG
    {

		decimal getGrenzsteuersatzAnsparphase();

		decimal getAbzugsfaehigenAltersvorsorgeaufwendungenBasisjahr();

		IListJN<BetragDatum> getAbzugsfaehigenAltersvorsorgeaufwendungenAlleJahre();
	}
}
