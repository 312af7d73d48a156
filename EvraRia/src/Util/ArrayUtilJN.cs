/*
 * Array helpers: copying one row of a two-dimensional decimal array, and finding an element's
 * index.
 */
namespace EvraRia.Util
{
    public class ArrayUtilJN
    {
        /// <summary>
        /// Example: {{1,2,3},{4,5,6}} with idxDim1 1 gives [4,5,6].
        /// </summary>
        public static decimal[] getSecondDimValues(decimal[,] array, int idxDim1)
        {
            decimal[] result = new decimal[array.GetLength(1)];
            for (int i = 0; i < array.GetLength(1); i++)
            {
                result[i] = array[idxDim1, i];
            }

            return result;
        }

        public static int indexOf<T>(T[] array, T value)
        {
            return System.Array.IndexOf<T>(array, value);
        }
    }
}
