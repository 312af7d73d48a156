/*
 * Extends the standard generic list with lower-case method names for IListJN, each forwarding to
 * the matching List member, so items, order and exceptions follow List behaviour.
 */
using System.Collections;
using System.Collections.Generic;
using EvraRia.Collection.Interfaces;
using EvraRia.Data.Interfaces;

namespace EvraRia.Collection
{
	public class ListJN<T> : List<T>, IListJN<T>
	{
        public ListJN()
            : base()
        { }

        public ListJN(int capacity)
            : base(capacity)
        { }

        public ListJN(IEnumerable<T> collection)
            : base(collection)
        { }

		public new virtual void add (T item)
		{
			base.Add(item);
		}

		public void addAll(IEnumerable<T> collection)
		{
			 base.AddRange(collection);
		}

		public T get (int index)
		{
			return this[index];
			
		}

		public void clear()
		{
			base.Clear();
		}

		public new bool contains(T item)
		{
			return base.Contains(item);
		}

		new public void copyTo(T[] array)
		{
			base.CopyTo(array);
		}

		/// <summary>
		/// Neither List nor this class overrides Equals, so this is reference equality: two lists
		/// with the same items are not equal.
		/// </summary>
		public new bool equals(object obj)
		{
			return this.Equals(obj);
		}
		/// <summary>
		/// When T is int, both remove overloads match an int argument and C# picks this one, so
		/// remove(5) on a ListJN&lt;int&gt; removes index 5, not the value 5.
		/// </summary>
		public new void remove(int index)
		{
			base.RemoveAt(index);
		}

		public new void remove(T item)
		{
			base.Remove(item);
		}

		public void set(int index,T item)
		{
			this[index]=item;
		}

		public int size()
		{
			return base.Count;
		}

		public void sort()
		{
			base.Sort();
		}

		/// <summary>
		/// Wraps the IComparerJN so List.Sort can use it; the sort is not stable.
		/// </summary>
		public void sort(IComparerJN<T> comparer)
		{ 
			base.Sort(new ComparerWrapper<T>(comparer));
		}

		#region IListJN<T> Member


		public new void sort(System.Comparison<T> comparison)
		{
			base.Sort(comparison);
		}

		public void removeRange(int index, int anzahl)
		{
			base.RemoveRange(index, anzahl);
		}
		public int indexOf(T item)
		{
			return base.IndexOf(item);
		}
		public int indexOf(T item, int index)
		{
			return base.IndexOf(item, index);
		}
		public void insert(int index, T item)
		{
			base.Insert(index, item);
		}

		public T[] toArray()
		{
			return base.ToArray();
		}
		#endregion
	}
}
