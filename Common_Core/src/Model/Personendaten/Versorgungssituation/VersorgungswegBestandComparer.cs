/*
 * Sorts provision paths by pension start date in the given direction. Nulls come first when
 * ascending and last when descending.
 */
using EvraRia.Data.Interfaces;
using Common_Base_Calc.Types.Enums;

namespace Common_Core.Model.Personendaten.Versorgungssituation
{
    public class VersorgungswegBestandComparer : IComparerJN<VersorgungswegBestand>
	{
		private readonly SortDirection sortDirection;

		/// <summary>
		/// Leaves sortDirection at its default enum value.
		/// </summary>
		public VersorgungswegBestandComparer()
		{

		}

		public VersorgungswegBestandComparer(SortDirection sortDirection)
		{
			this.sortDirection = sortDirection;
		}

		/// <summary>
		/// Two nulls are equal; a single null sorts before a non-null when ascending and after it
		/// when descending. Otherwise the start dates are compared, with the operands swapped for
		/// descending.
		/// </summary>
		public int compare(VersorgungswegBestand dataX, VersorgungswegBestand dataY)
		{
            if (dataX == null && dataY == null)
			{
				return 0;
			}
            else
			{
				if (dataX == null && dataY != null)
				{
					if (this.sortDirection == SortDirection.Ascending)
					{
						return -1;
					}
					else
					{
						return 1;
					}
				}
				else if (dataX != null && dataY == null)
				{
					if (this.sortDirection == SortDirection.Ascending)
					{
						return 1;
					}
					else
					{
						return -1;
					}
				}
			}
			// aufsteigend
			if (this.sortDirection == SortDirection.Ascending)
			{
				return dataX.getRentenStartDatum().compareTo(dataY.getRentenStartDatum());
			}
			// absteigend
			return dataY.getRentenStartDatum().compareTo(dataX.getRentenStartDatum());
		}
	}
}
