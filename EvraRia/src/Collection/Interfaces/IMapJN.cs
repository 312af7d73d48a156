namespace EvraRia.Collection.Interfaces
{
	public interface IMapJN<TK, TV>
	{
		/**
		 * Gibt den Wert zurück, der unter dem gegebenen Schlüssel abgelegt wird.
		 * Das Paar aus Schlüssel und Wert bleibt in der Hashtabelle unverändert.
		 * Fall nichts unter dem gegebenen Schlüssel abgelegt wird,
		 * wird null zurückgegeben.
		 * @see Hashtable#get
		 */
		TV get(TK key);

		/**
		 * Entfernt das Paar aus gegebenen Schlüssel und Wert aus der Hashtabelle.
		 * Fall nichts unter dem gegebenen Schlüssel abgelegt wird, bleibt die
		 * Hashtabelle unverändert.
		 * @return der im Paar gelegene Wert.
		 * @see Hashtable#remove
		 */
		TV remove(TK key);

		/**
		 * Setzt den Wert unter dem gegebenen Schlüssel in die Hashtabelle ein.
		 * Fall der Schlüssel bereits belegt ist (enthalten wird), wird zuerst die
		 * Belegung gelöscht und dann der Wert gesetzt.
		 * Wert null ist nicht zulässig und schlägt mit einer IllegalArgumentException fehl.
		 * @see Hashtable#put
		 */
		TV put(TK key, TV value);

		/**
		 * Prüft ob die HashTable leer ist.
		 *
		 * <p>Leere Hashtable sind genau solche, die weder Werte noch Schlüssel enthalten.
		 * Eine Hashtable mit einem Wert null ist somit nicht leer.</p>
		 * @see Hashtable#isEmpty
		 */
		bool isEmpty();

		/**
		 * Löscht die Inhalte der HashTable.
		 *
		 * <p>Eine leere Hashtable enthält weder Schlüssel noch Werte.</p>
		 * @see Hashtable#clear
		 */
		void clear();

		/**
		 * Prüft ob ein Wert in der Hashtable existiert.
		 *
		 * <p>Ein Wert null ist nicht zulässig. Ein solcher wird nicht eingesetzt.
		 * Dieses Verhalten ist somit unwesentlich.</p>
		 * @see Hashtable#contains
		 */
		bool containsValue(TV value);

		/**
		 * Prüft ob ein Schlüssel in der Hashtable existiert.
		 *
		 * @param key der zu prüfende Schlüssel
		 * @return true wenn die Hashtable den Schlüssel enthält, sonst false
		 * @see Hashtable#containsKey(object)
		 */
		bool containsKey(TK key);

		/**
		 * Gibt die Liste der in der Hashtable belegten Schlüssel zurück.
		 *
		 * @return Array of Key or null wenn alle Schlüssel null enthalt
		 */
		TK[] getKeys();

		/**
		 * Gibt die Liste der in der Hashtable belegten Werte zurück.
		 *
		 * @return Array of Value or null wenn alle Values null enthalt
		 */
		TV[] getValues();
	}
}
