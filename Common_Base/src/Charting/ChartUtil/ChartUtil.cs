using System;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;

namespace Common_Base.Charting.ChartUtil
{
    public class ChartUtil
    {
        /// <summary>
        /// Drops the first and last values, then thins the labels so that roughly every (n /
        /// faktorAbstand + 1)-th one shows. Blanks are added at both ends to match the outer axis
        /// points.
        /// </summary>
        public static String[] getModifiedLabelStrings(IListJN<String> lstValues, int faktorAbstand)
        {
            if (lstValues.size() == 0)
            {
                return new String[0];
            }

            // With fewer than two input values, the trimmed list is empty.
            String[] subLstValues = new String[Math.Max(0, lstValues.size() - 2)];
            for (int i = 1; i < lstValues.size() - 1; i++)
            {
                subLstValues[i - 1] = System.Convert.ToString(lstValues.get(i));
            }
            lstValues.clear();
            lstValues.addAll(subLstValues);
            IListJN<String> retLstValues = new ListJN<String>();
            
            if (lstValues.size() > 0)
            {
                retLstValues.add(lstValues.get(0));
            }
            // With fewer than three trimmed values, the second value is added directly. This is
            // done only when at least two trimmed values exist, which means four inputs.
            if (lstValues.size() < 3 && lstValues.size() > 1)
            {
                retLstValues.add(lstValues.get(1));
            }
            // Example: 10 trimmed values with faktorAbstand 5 gives a divisor of 2, so each kept
            // label is followed by two blanks. A faktorAbstand of 0 divides by zero.
            int divisor = lstValues.size() / faktorAbstand;
            divisor = divisor < 1 ? 1 : divisor;
            int rest = divisor;
            for (int i = 1; i < lstValues.size(); i++)
            {
                if (rest == 0)
                {
                    retLstValues.add(lstValues.get(i));
                    rest = divisor;
                }
                else
                {
                    retLstValues.add(String.Empty);
                    rest--;
                }
            }

            retLstValues.insert(0, String.Empty);
            retLstValues.insert(retLstValues.size(), String.Empty);
            return retLstValues.toArray();
        } 
    }
}
