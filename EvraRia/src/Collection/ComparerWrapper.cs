/*
 * Adapts an IComparerJN to the standard IComparer interface by forwarding every Compare call to
 * the wrapped compare method.
 */
using System.Collections.Generic;
using EvraRia.Data.Interfaces;

namespace EvraRia.Collection {
	public class ComparerWrapper<T>:IComparer<T> {
		readonly IComparerJN<T> wrapped;

		public ComparerWrapper(IComparerJN<T> wrapped) {
			this.wrapped = wrapped;
		}
		#region IComparer<T> Member
		public int Compare(T x, T y) {
			return wrapped.compare(x,y);
		}
		#endregion
	}
}
