/*
 * Read-only inputs for Vorsorgeersparnis: four decimals, one int age and one bool.
 */
namespace ZaldeNor.Vorsorgeersparnis.Input {

	public interface IInputVorsorgeersparnis {

		decimal getGesetzlicheAltersrente();

		decimal getSatzKrankenPflegeVersicherung();

		decimal getKohortensteuerSatz();

		decimal getSteuersatzImAlter();

		int getAlterGewuenschterRenteneintrittGRV();

		bool isVerheiratet();
	}
}
