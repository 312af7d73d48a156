using System;
using Common_Core.Model.Kundendaten;
using Common_Base_Calc.Types.Enums;
using EvraRia.Util;
using Common_Base.Application;

namespace Common_Core.Util
{
	public class RentenbeginnUtil
	{

        /// <summary>
        /// The pension start is never earlier than the year after the current exact age. A value of
        /// -1 means no VALBEREL age was passed. Example: age 66 with a VALBEREL age of 65 gives 67.
        /// </summary>
        public static int getRentenbeginnAlterVALBEREL(int exaktesAlter, int normalesRentenbeginnAlter, int rentenbeginnAlterVALBEREL)
		{
			if (rentenbeginnAlterVALBEREL == -1)
				//  Sollte der neue Wert bei der Rentenbeginnübergabe nicht gesetzt sein, dann müssen wir dies hier berücksichtigen.
				//  Wir wählen einfach den letzten Wert, also den, der auch bei VALBEREL Grundlage ist.
				return Math.Max(exaktesAlter + 1, normalesRentenbeginnAlter);
			else
			{
				if (exaktesAlter + 1 > rentenbeginnAlterVALBEREL)
					return exaktesAlter + 1;
				else
					return rentenbeginnAlterVALBEREL;
			}
		}
	}
}
