namespace EvraRia.Data.Interfaces
{
	/**
	 * Interface zum Vergleich von Daten. Das Interface ist vergleichbar mit dem Interface <i>Comparable</i>.
	 *
	 * @param <T> Typ dessen Daten himsichtlich einer Sortierung verglichen werden sollen.
	 */
	public interface IComparerJN<in T>
	{
		/**
		 * <pre>
		 * Die definierte Methode vergleicht die beiden an die Methode übergebeben Werte. Mit einer der beiden
		 * übergebenen Werts vergleichbaren Wert zurü, nach folgendem Muster:
		 *
		 *              <strong>Rückgabewert < 0 </strong>  // comp1 ist kleiner als comp2
		 *              <strong>Rückgabewert = 0 </strong>  // comp1 ist gleich als comp2
		 *              <strong>Rückgabewert > 0 </strong>  // comp1 ist grösser als comp2
		 *
		 * </pre>
		 *
		 * @param x Wert welcher mit dem Wert <i>y</i> verglichen werden soll.
		 * @param y Wert welcher für den Vergleich herangezogen werden soll.
		 *
		 * @return Stellvertretender Rückgabewert für den Vergleich zwischen <i>comp1</i> und <i>comp2</i>.
		 */
		int compare(T x, T y);
	}
	
	
}
