namespace ZaldeNor.Vorsorgeaufwendungen.Base {
	/// <summary>
	/// Inputs shared by the 2004, 2009 and 2010 rules.
	/// </summary>
	public interface IInputVorsorgeaufwendungenBase {
		/**
		 * @return the year
		 */
		int getYear();

		/**
		 * @return the abzugsfaehigkeitAltersvorsorgeaufwendungenInProzent
		 */
		decimal getAbzugsfaehigkeitAltersvorsorgeaufwendungenInProzent();

		/**
		 * @return the maximalbeitragAltersvorsorgeaufwendungen
		 */
		decimal getMaximalbeitragAltersvorsorgeaufwendungen();

		/**
		 * @return the verheiratet
		 */
		bool isVerheiratet();

		/**
		 * @return the beitragBasisrente
		 */
		decimal getBeitragBasisrente();

		/**
		 * @return the summePflichtBeitraege
		 */
		decimal getSummePflichtBeitraege();

		/**
		 * @return the maximalSummeAltersvorsorgeaufwendungen
		 */
		decimal getMaximalSummeAltersvorsorgeaufwendungen();

		/**
		 * @return the summeBeitragRentenversicherungArbeitgeber
		 */
		decimal getSummeBeitragRentenversicherungArbeitgeber();

		/**
		 * @return the beitragKrankenPflegeVersicherungGerundet
		 */
		decimal getBeitragKrankenPflegeVersicherungGerundet();

		/**
		 * @return the beitraegeAllerSonstigenVorsorgeaufwendungen
		 */
		decimal getBeitraegeAllerSonstigenVorsorgeaufwendungen();

		/**
		 * @return the summeAltersvorsorgeBeitraege
		 */
		decimal getSummeAltersvorsorgeBeitraege();

		/**
		 * @return the summeBeitragRentenversicherungArbeitnehmer
		 */
		decimal getSummeBeitragRentenversicherungArbeitnehmer();
	}
}
