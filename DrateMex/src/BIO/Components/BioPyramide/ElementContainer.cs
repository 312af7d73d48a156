/*
 * Pairs a left and a right Element and builds the four-cornered depth face between them from the
 * corner points of each element's last category. GenerateTiefe fills the shared pointsTiefe array,
 * gives each element a three-corner slice of it, and rebuilds pathTiefe as its polygon, so it has
 * to run again after those category points change.
 */
using System.Drawing;
using System.Drawing.Drawing2D;

namespace DrateMex.BIO.Components.BioPyramide
{
    public class ElementContainer
    {
        private readonly GraphicsPath pathTiefe;
        private readonly Point[] pointsTiefe;
        private Element elementLinks;
        private Element elementRechts;

        public void setElementLinks(Element value) { elementLinks = value; }
        public Element getElementLinks() { return elementLinks; }
        public void setElementRechts(Element value) { elementRechts = value; }
        public Element getElementRechts() { return elementRechts; }
        public GraphicsPath getPathTiefe() { return pathTiefe; }
        public Point[] getPointsTiefe() { return pointsTiefe; }

        public void GenerateTiefe()
        {
            // Only the last category of each element counts; each list needs at least one entry,
            // and each points array needs four corners.
            var pointsElementLinks = elementLinks.getElementKategorien().get(elementLinks.getElementKategorien().size() - 1).getPointsElement();
            var pointsElementRechts = elementRechts.getElementKategorien().get(elementRechts.getElementKategorien().size() - 1).getPointsElement();

            pointsTiefe[2] = pointsElementLinks[3];
            pointsTiefe[1] = pointsElementLinks[0];

            // The fourth corner moves the left corner 3 by the right element's step from its
            // corner 3 to its corner 0. For example, left[3]=(10,50), right[0]=(30,20) and
            // right[3]=(40,50) give (0,20).
            pointsTiefe[3].X = pointsElementLinks[3].X + pointsElementRechts[0].X - pointsElementRechts[3].X;
            pointsTiefe[3].Y = pointsElementLinks[3].Y - pointsElementRechts[3].Y + pointsElementRechts[0].Y;

            pointsTiefe[0] = pointsElementRechts[0];

            // Point is a value type, so each element receives copies of the corners rather than
            // views into pointsTiefe.
            elementLinks.setPointsTiefe(new Point[] { pointsTiefe[2], pointsTiefe[1], pointsTiefe[3] });
            elementRechts.setPointsTiefe(new Point[] { pointsTiefe[3], pointsTiefe[0], pointsTiefe[1] });

            getPathTiefe().Reset();
            getPathTiefe().AddPolygon(pointsTiefe);
        }

        public ElementContainer()
        {
            pathTiefe = new GraphicsPath();
            pointsTiefe = new[] { new Point(), new Point(), new Point(), new Point() };
            elementLinks = new Element();
            elementRechts = new Element();
        }
    }
}
