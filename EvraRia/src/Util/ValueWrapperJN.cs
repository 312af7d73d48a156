/*
 * Mutable holder for a single value of T, read and replaced through a getter and a setter.
 */
namespace EvraRia.Util
{
	public class ValueWrapperJN<T>
	{
		private T value;

		public void setValue(T value)
		{
			this.value = value;
		}

		public T getValue()
		{
			return this.value;
		}

	}
}
