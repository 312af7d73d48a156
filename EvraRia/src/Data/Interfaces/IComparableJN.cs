using System;

namespace EvraRia.Data.Interfaces
{
	/// <summary>
	/// Natural order of a type, as ListJN.sort() uses it (through IComparable).
	/// </summary>
	public interface IComparableJN<T> : IComparable<T>
	{
	}
}
