/*
 * Gives each column of the calculation exchange its zero-based index, in the order listed, so
 * LAUFENDENUMMER is 0.
 */
namespace Tool_Core.BKV.Generator {

	/**
	 * Index der Spaltennummer für den Kalkulationsaustausch
	 */
	public enum EnumIndexTable {
	    LAUFENDENUMMER,
	    GEBURTSTDATUM,
	    BUNDESLAND,
	    KIRCHENSTEUERPFLICHT,
	    KINDER,
	    KINDERFREIBETRAG,
	    LOHNSTEUERKLASSE,
	    FAKTORLOHNSTEUERKLASSEIV,
	    AKTUELLESBRUTTOGEHALT,
	    FREIBETRAG,
	    HINZURECHNUNGSBETRAG,
	    KRANKENVERSICHERUNGSSTATUS,
	    BEITRAGPRIVATEKRANKENPFLEGEVERSICHERUNG,
	    /// <summary>
	    /// Value 13, the last column.
	    /// </summary>
	    STEUERLICHABZUGSFAEHIGERBEITRAGPRIVATEKRANKENPFLEGEVERSICHERUNG
	}
}
