/* Package */
using Common_Base.Types.Chart.Enums;
using EvraRia.Drawing;

/* Klasse ist nicht Serializable, da nicht von den Konsumenten verwendet wird. -> Grund: Collection-Bindung 
 * -> Konsumenten arbeiten mit abgeleiteten Typen */

namespace Common_Base.Types.Chart.Types
{
    /** StyleBar, Balkendiagramm-Stil */
    public class StyleBar
    {
        /* Attribute (private) */
        private bool showAxis = true;
        /// <summary>
        /// autoRangeY defaults to true. rangeLowerY and rangeUpperY are stored regardless of this
        /// flag, and nothing checks that the lower bound is below the upper one.
        /// </summary>
        private bool autoRangeY = true;
        /// <summary>
        /// The scale start and increment have no initialiser and start at 0.
        /// setUserDefinedScaleIncrementY accepts zero or negative steps without checking.
        /// </summary>
        private decimal userDefinedScaleStartY;
        private decimal userDefinedScaleIncrementY;
        /// <summary>
        /// userDefinedScaleMaxNumItemsY defaults to 7.
        /// </summary>
        private int userDefinedScaleMaxNumItemsY = 7;
        /// <summary>
        /// Both range bounds start at 0.
        /// </summary>
        private decimal rangeLowerY;
        private decimal rangeUpperY;
        /// <summary>
        /// Defaults to 1. The setter stores any int, so 0 or negative values are passed on
        /// unchanged.
        /// </summary>
        private int showOnlyEveryNthLabelX = 1;
        /// <summary>
        /// The X and Y axes each get their own FontJN instance (Microsoft Sans Serif at size 9), so
        /// replacing one axis font leaves the other as it was.
        /// </summary>
        private FontJN axisFontX = new FontJN("Microsoft Sans Serif", 9f);
        private FontJN axisFontY = new FontJN("Microsoft Sans Serif", 9f);
        private ColorJN axisFontColor = new ColorJN(0, 0, 0);
        /// <summary>
        /// maximumFractionDigits starts at 0, and its setter does not range-check it.
        /// </summary>
        private int maximumFractionDigits;
        /// <summary>
        /// showValuesOverBar defaults to false and showValueOverbarIfZero to true. The latter is
        /// reached through isShowValuesOverBarIfZero and setShowValuesOverBarIfZero, whose names
        /// are spelled differently from the field.
        /// </summary>
        private bool showValuesOverBar;
        private bool showValueOverbarIfZero = true;
        /// <summary>
        /// Has no initialiser, so it starts at the zero value of the ItemLabelPlacement enum.
        /// </summary>
        private ItemLabelPlacement itemLabelPlacement;


        /* Methoden (public) */

        public decimal getUserDefinedScaleStartY()
        {
            return userDefinedScaleStartY;
        }

        public void setUserDefinedScaleStartY(decimal value)
        {
            userDefinedScaleStartY = value;
        }

        public decimal getUserDefinedScaleIncrementY()
        {
            return userDefinedScaleIncrementY;
        }

        public void setUserDefinedScaleIncrementY(decimal value)
        {
            userDefinedScaleIncrementY = value;
        }

        public int getUserDefinedScaleMaxNumItemsY()
        {
            return userDefinedScaleMaxNumItemsY;
        }

        public void setUserDefinedScaleMaxNumItemsY(int value)
        {
            userDefinedScaleMaxNumItemsY = value;
        }

        public FontJN getAxisFontX()
        {
            // Returns the held FontJN itself, not a copy.
            return axisFontX;
        }

        public void setAxisFontX(FontJN value)
        {
            axisFontX = value;
        }

        public FontJN getAxisFontY()
        {
            return axisFontY;
        }

        public void setAxisFontY(FontJN value)
        {
            axisFontY = value;
        }

        public ColorJN getAxisFontColor()
        {
            return axisFontColor;
        }

        public void setAxisFontColor(ColorJN value)
        {
            axisFontColor = value;
        }

        public bool isShowAxis()
        {
            return showAxis;
        }

        public void setShowAxis(bool value)
        {
            showAxis = value;
        }

        public bool isAutoRangeY()
        {
            return autoRangeY;
        }

        public void setAutoRangeY(bool value)
        {
            autoRangeY = value;
        }

        public decimal getRangeLowerY()
        {
            return rangeLowerY;
        }

        public void setRangeLowerY(decimal value)
        {
            rangeLowerY = value;
        }

        public decimal getRangeUpperY()
        {
            return rangeUpperY;
        }

        public void setRangeUpperY(decimal value)
        {
            rangeUpperY = value;
        }

        public int getShowOnlyEveryNthLabelX()
        {
            return showOnlyEveryNthLabelX;
        }

        public void setShowOnlyEveryNthLabelX(int value)
        {
            showOnlyEveryNthLabelX = value;
        }

        public int getMaximumFractionDigits()
        {
            return maximumFractionDigits;
        }

        public void setMaximumFractionDigits(int maximumFractionDigits)
        {
            // The parameter shadows the field, so the this. prefix is what makes the assignment
            // reach the field.
            this.maximumFractionDigits = maximumFractionDigits;
        }

        public bool isShowValuesOverBar()
        {
            return showValuesOverBar;
        }

        public void setShowValuesOverBar(bool showValuesOverBar)
        {
            this.showValuesOverBar = showValuesOverBar;
        }

        public bool isShowValuesOverBarIfZero()
        {
            return showValueOverbarIfZero;
        }

        public void setShowValuesOverBarIfZero(bool showValueOverbarIfZero)
        {
            this.showValueOverbarIfZero = showValueOverbarIfZero;
        }

        public ItemLabelPlacement getItemLabelPlacement()
        {
            return itemLabelPlacement;
        }

        public void setItemLabelPlacement(ItemLabelPlacement itemLabelPlacement)
        {
            this.itemLabelPlacement = itemLabelPlacement;
        }
    }
}
