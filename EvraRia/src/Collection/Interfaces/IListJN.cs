using System.Collections;
using System.Collections.Generic;
using EvraRia.Data.Interfaces;

namespace EvraRia.Collection.Interfaces
{
	/**
	 * Interface für die Elemente der Kalkulation. Das Interface erweitert das Interface IEnumerable<T> und
	 * ist damit in der Lage in <i>"foreach-Schleifen"</i> verarbeitet zu werden.
	 */
	public interface IListJN<T> : IEnumerable<T>, IEnumerable
	{

		/**
		 * Ein neues Element am Ende der Liste hinzufügen.
		 *
		 * @param item
		 * 		Entity
		 */
		void add(T item);

		/**
		 * Fügt die Collection(en) an das Ende die Liste hinzu.
		 * @param collection
		 */
		void addAll(IEnumerable<T> collection);

		/**
		 * Liest den Wert am angegeben Index und gibt diesen Wert zurück.
		 *
		 * @param index
		 * 		Index an welchem der Wert gelesen werden soll.
		 *
		 * @return Entity
		 */
		T get(int index);

		/**
		 * Löscht den Inhalt der Liste, damit ist die Liste Lehr oder hat keine Elemente.
		 */
		void clear();

		/**
		 * Prüft ob die Entity bereits in der Liste vorhanden ist.
		 *
		 * @param item
		 * @return
		 */
		bool contains(T item);

		/**
		 * Überträgt die Elemente der Liste in das angegebene Array.
		 * @param array
		 */
		void copyTo(T[] array);

		/**
		 * Prüft ob das übergebenen Objekt mit der Liste übereinstimmt.
		 *
		 * @param obj
		 * 		Objekt welches geprüft werden soll.
		 *
		 * @return true, wenn die Liste dem Objekt entspricht.
		 * 		   false, wenn die Liste nicht mit dem Objekt übereinstimmt oder null.
		 */
		new bool equals(object obj);

		/**
		 * Löscht das Element am angegebenen Index.
		 * 
		 * @param index
		 * 		Index an der ein Element gelöscht werden soll.
		 */
		void remove(int index);
		
		/**
		 *  Entfernt das erste vorkommen aus dem Liste ( suchen von hinten nach vorne)
		 * @param item
		 */
		void remove(T item);
		
		/**
		 * Überschreibt den Wert an der angegebenen Position.
		 * 
		 * @param index
		 * 		Index welcher verändert werden soll.
		 * 
		 * @param item
		 * 		Entity welche am angegebenen Index gesetzt werden soll.
		 */
		void set(int index, T item);

		/**
		 * Gibt die aktuelle Anzahl gespeicherte Elemente der Liste zurück.
		 *
		 * @return Anzahl gespeicherte Elemente
		 */
		int size();

		/**
		 * Sortiert die Liste nach dem Interface IComparable
		 */
		void sort();

		/**
		 * Sortiert die Liste nach den Vorgaben des angegebenen Comparating.
		 * @param comparing
		 */
		void sort(IComparerJN<T> comparer);
		
		/**
		 * Sortiert die Liste nach der vorgegebenen Sortierung - quelle StreitWertEBE
		 * @param comparison
		 */
		void sort(System.Comparison<T> comparison);

		/**
		 * Entfernt Elemente aus der Liste. Der angegebene Bereich wird beginnend beim Index <code>index</code> aus der
		 * Liste entfernt.
		 *
		 * <p>Beispiel:</p>
		 * <code>
		 * List<SomeType> list;
		 * ...
		 * list.removeRange(2, 5);
		 * </code>
		 * <p>Aus der Liste wird der Bereich von 2-7 entfernt. </p>
		 *
		 * @param index Index wird der zu entfernenden Daten.
		 * @param anzahl Anzahl aus der Liste zu entfernender Daten.
		 */
		void removeRange(int index, int anzahl);

		/**
		 * Liefert den Indexwert des entsprechenden Elements zurück oder -1
		 * falls das Element nocht nicht in der Liste ist. If the element is
		 * already in the List, the index of that element is returned.
		 *
		 * @param item the Object to look for
		 * @return the index of the element, or -1 if not found
		 */
		int indexOf(T item);

		/**
		 * Liefert den Indexwert des entsprechenden Elements zurück ab dem angegebenen Index. Falls das Element sich nicht
		 * in der Liste befindet, wird -1 geliefert oder der Index aud dem Artikelsich in der Liste hinter dem angegebenen
		 * Index befindet.
		 *
		 * <p>Beispiel:</p>
		 * <code>
		 * 	List<object> list = new ArrayList<object>();
		 *  list.add("A");
		 *  list.add("B");
		 *  list.add("C");
		 *
		 *  // liefert das B an der Position 1
		 *  list.indexOf("B", 0);
		 *
		 *  // liefert -1, weil das B nicht hinter Index 1 liegt.
		 *  list.indexOf("B", 1);
		 * </code>
		 *
		 * @param item Item welcher gesucht wird.
		 * @param index Item ab diesem Index suchen.
		 * @return the index of the element, or -1 if not found
		 */
		int indexOf(T item, int index);

		/**
		 * Fügt das Element an der angegebenen Position in Liste ein. Mit einem Wert für index von 0 stellt sicher, dass
		 * das Element am Anfang der Liste eingefügt wird. Ein Index gleich der Anzahl der Elemente in der Liste fügt
		 * das Element am Ende ein, so wie der Typ ArrayList die Methode 'add' implementiert.
		 *
		 * <p>Beispiel:</p>
		 * <code>
		 * List<object> list = new ArrayList<object>();
		 * lkist.add(“abc”);
		 * list.add(“def”);
		 *
		 * list.insert(0, “Anfang”);
		 * list.insert(2, “Ende”);
		 * </code>
		 * <p>Mit dem Code ensthät folgende Ausgabe:</p>
		 * <pre>
		 * Anfang
		 * abc
		 * def
		 * Ende
		 * </pre>
		 *
		 * @param index Index wo eingefügt werden soll.
		 * @param item item zum einfügen.
		 */
		void insert(int index, T item);

		/**
		 * Gibt ein Array mit den Elementen der Liste zurück.
		 *
		 * @return Array of Elements
		 */
		T[] toArray();
	}
}
