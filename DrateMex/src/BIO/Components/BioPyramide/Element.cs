using System.Drawing;
using System.Drawing.Drawing2D;
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;


namespace DrateMex.BIO.Components.BioPyramide
{
    /// <summary>
    /// This class contains all points and informations for the drawing of building parts in the pyramid. It is possible to
    /// store Kategories and for the depth effect.
    /// </summary>
    public class Element
    {
        /// <summary>
        /// The elements here is used for the depth effect.
        /// </summary>
        private readonly GraphicsPath pathTiefe;

        /// <summary>
        /// The points used for the depth effect element.
        /// </summary>
        private Point[] pointsTiefe;

        /// <summary>
        /// Holds the <code>ElementKategorie</code> elements.
        /// </summary>
        private IListJN<ElementKategorie> elementKategorien;

        /// <summary>
        /// Sets the <code>elementKategorien</code>.
        /// </summary>
        /// <param name="value">the value to set elementKategorien it to</param>
        internal void setElementKategorien(IListJN<ElementKategorie> value)
        {
            elementKategorien = value;
        }

        /// <summary>
        /// Gets the <code>elementKategorien</code>.
        /// </summary>
        ///
        /// <returns>the elementKategorien</returns>
        internal IListJN<ElementKategorie> getElementKategorien()
        {
            return elementKategorien;
        }

        /// <summary>
        /// Gets the Path used for depth effect.
        /// </summary>
        /// <returns>The Path of the depth effect.</returns>
        public GraphicsPath getPathTiefe()
        {
            return pathTiefe;
        }

        /// <summary>
        /// Sets the points for depth effect element and updates the graphics path.
        /// </summary>
        /// <param Name="value">The new points of the depth effect element.</param>
        public void setPointsTiefe(Point[] value)
        {
            // Rebuilds the path on every call so that hit-testing follows the new points. The path
            // is reused rather than replaced, because callers keep the reference returned by
            // getPathTiefe.
            pointsTiefe = value;
            pathTiefe.Reset();
            pathTiefe.AddPolygon(pointsTiefe);
        }

        /// <summary>
        /// Gets the points of the depth element.
        /// </summary>
        /// <returns>The points of the depth effect element </returns>
        public Point[] getPointsTiefe()
        {
            return pointsTiefe;
        }

        /// <summary>
        /// Constructor
        /// </summary>
        public Element()
        {
            pathTiefe = new GraphicsPath();
            // Starts as four points at the origin, so the depth path is empty until setPointsTiefe
            // is called.
            pointsTiefe = new Point[4];
            elementKategorien = new ListJN<ElementKategorie>();
        }
    }
}
