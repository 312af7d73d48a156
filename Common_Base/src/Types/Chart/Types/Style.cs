/* Package */
using EvraRia.Drawing;

/* Klasse ist nicht Serializable, da nicht von den Konsumenten verwendet wird. -> Grund: Collection-Bindung 
 * -> Konsumenten arbeiten mit abgeleiteten Typen */

namespace Common_Base.Types.Chart.Types
{
    /** Style, allgemeiner Stil für Diagramm, Typ Type */
    public class Style
    {
        /* Attribute (private) */
        private ColorJN chartBackgroundColor = new ColorJN(255, 255, 255);
        /// <summary>
        /// labelsDegX and graphicsColor have no initialiser, so they start at the zero value of
        /// their enum type.
        /// </summary>
        private Enums.LabelsDegree labelsDegX;
        /// <summary>
        /// A new Style defaults to a D3 chart dimension, PNG image format and NUMBER label format.
        /// </summary>
        private Enums.ChartDimension chartDimension = Enums.ChartDimension.D3;
        private Enums.ChartImageFormat imageFormat = Enums.ChartImageFormat.PNG;
        private Enums.GraphicsColor graphicsColor;
        /// <summary>
        /// antiAliasing, usePatterns and donut all start false.
        /// </summary>
        private bool antiAliasing;
        private bool usePatterns;
        private bool donut;
        /// <summary>
        /// Starts at 1.0f. setTransparencyAlpha stores any float, so values outside 0 to 1 are not
        /// clamped here.
        /// </summary>
        private float transparencyAlpha = 1.0f;
        private Enums.LabelFormat labelFormat = Enums.LabelFormat.NUMBER;


        /* Konstruktoren (public) */

        public Style()
        {
        }


        /* Methoden (public) */

        public ColorJN getChartBackgroundColor()
        {
            // Returns the background colour object held by this Style, not a copy. Each Style
            // creates its own default ColorJN, so instances do not share it.
            return chartBackgroundColor;
        }

        public void setChartBackgroundColor(ColorJN value)
        {
            chartBackgroundColor = value;
        }

        public Enums.LabelsDegree getLabelsDegX()
        {
            return labelsDegX;
        }

        public void setLabelsDegX(Enums.LabelsDegree value)
        {
            labelsDegX = value;
        }

        public Enums.ChartDimension getChartDimension()
        {
            return chartDimension;
        }

        public void setChartDimension(Enums.ChartDimension value)
        {
            chartDimension = value;
        }

        public Enums.ChartImageFormat getImageFormat()
        {
            return imageFormat;
        }

        public void setImageFormat(Enums.ChartImageFormat value)
        {
            imageFormat = value;
        }

        public Enums.GraphicsColor getGraphicsColor()
        {
            return graphicsColor;
        }

        public void setGraphicsColor(Enums.GraphicsColor value)
        {
            // Takes an enum value, not a ColorJN, and has no effect on chartBackgroundColor.
            graphicsColor = value;
        }

        public bool isAntiAliasing()
        {
            return antiAliasing;
        }

        public void setAntiAliasing(bool value)
        {
            antiAliasing = value;
        }

        public bool isUsePatterns()
        {
            return usePatterns;
        }

        public void setUsePatterns(bool value)
        {
            usePatterns = value;
        }

        public bool isDonut()
        {
            return donut;
        }

        public void setDonut(bool value)
        {
            // Only this flag changes; the separate donutStyle flag on ChartDescriptionPie is left
            // untouched.
            donut = value;
        }

        public float getTransparencyAlpha()
        {
            return transparencyAlpha;
        }

        public void setTransparencyAlpha(float value)
        {
            transparencyAlpha = value;
        }

        public Enums.LabelFormat getLabelFormat()
        {
            return labelFormat;
        }

        public void setLabelFormat(Enums.LabelFormat value)
        {
            labelFormat = value;
        }
    }
}
