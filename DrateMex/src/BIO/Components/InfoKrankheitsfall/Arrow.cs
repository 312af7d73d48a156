/*
 * Models a filled arrow from startPoint to endPoint and keeps a GraphicsPath of its outline for
 * drawing and hit-testing. Every property setter and both constructors call CalculateGraphicsPath,
 * which gets its vertices from CalculateArrowPoints. That method lays the shape out on a vertical
 * axis and moves it into place with a matrix whose angle comes from CalcAngleFromPoint. A positive
 * arrowHeadMiddleWidth switches the head from straight edges to curves.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace DrateMex.BIO.Components.InfoKrankheitsfall
{
    public class Arrow
    {
        private Point startPoint;  
        private Point endPoint;  
        private int shaftWidth;  
        private int arrowHeadLength;  
        private int arrowHeadLengthFromShaft;
        private int arrowHeadWidth;  
        private int arrowHeadMiddleWidth;

        private Point[] points;
        private GraphicsPath path;

        /// <summary>
        /// Each setter rebuilds the points and the path, so assigning several values recomputes the
        /// geometry once per assignment.
        /// </summary>
        public Point StartPoint { get { return startPoint; } set { startPoint = value; path = CalculateGraphicsPath(); } }
        public Point EndPoint { get { return endPoint; } set { endPoint = value; path = CalculateGraphicsPath(); } }
        public int ShaftWidth { get { return shaftWidth; } set { shaftWidth = value; path = CalculateGraphicsPath(); } }
        public int ArrowHeadLength { get { return arrowHeadLength; } set { arrowHeadLength = value; path = CalculateGraphicsPath(); } }
        public int ArrowHeadLengthFromShaft { get { return arrowHeadLengthFromShaft; } set { arrowHeadLengthFromShaft = value; path = CalculateGraphicsPath(); } }
        public int ArrowHeadWidth { get { return arrowHeadWidth; } set { arrowHeadWidth = value; path = CalculateGraphicsPath(); } }
        public int ArrowHeadMiddleWidth { get { return arrowHeadMiddleWidth; } set { arrowHeadMiddleWidth = value; path = CalculateGraphicsPath(); } }

        private float arrowHeadCurveTension = 1;
        public float ArrowHeadCurveTension { get { return arrowHeadCurveTension; } set { arrowHeadCurveTension = value; path = CalculateGraphicsPath(); } }

        public Arrow(Point startPoint, Point endPoint, int shaftWidth, int arrowHeadLength, int arrowHeadLengthFromShaft, int arrowHeadWidth, int arrowHeadMiddleWidth)
        {
            this.startPoint = startPoint;
            this.endPoint = endPoint;
            this.shaftWidth = shaftWidth;
            this.arrowHeadLength = arrowHeadLength;
            // This assignment goes through the property, whose setter already builds a path from
            // the fields set so far. The final call rebuilds it once every value is in place.
            ArrowHeadLengthFromShaft = arrowHeadLengthFromShaft;
            this.arrowHeadWidth = arrowHeadWidth;
            this.arrowHeadMiddleWidth = arrowHeadMiddleWidth;
            path = CalculateGraphicsPath();
        }

        public Arrow(Point startPoint, Point endPoint, int shaftWidth, int arrowHeadLength, int arrowHeadLengthFromShaft, int arrowHeadWidth, int arrowHeadMiddleWidth, float arrowHeadCurveTension)
        {
            this.startPoint = startPoint;
            this.endPoint = endPoint;
            this.shaftWidth = shaftWidth;
            this.arrowHeadLength = arrowHeadLength;
            ArrowHeadLengthFromShaft = arrowHeadLengthFromShaft;
            this.arrowHeadWidth = arrowHeadWidth;
            this.arrowHeadMiddleWidth = arrowHeadMiddleWidth;
            this.arrowHeadCurveTension = arrowHeadCurveTension;
            path = CalculateGraphicsPath();
        }

        public int Length
        {
            get
            {
                int X1 = Math.Abs(startPoint.X);
                int Y1 = Math.Abs(startPoint.Y);
                int X2 = Math.Abs(endPoint.X);
                int Y2 = Math.Abs(endPoint.Y);

                int Dx = X2 - X1;
                int Dy = Y2 - Y1;

                // This is the distance, truncated to int. From (10,10) to (10,0), Dx is 0 and Dy
                // is -10, which gives 10.
                return (int)Math.Sqrt(Math.Pow(Dx, 2) + Math.Pow(Dy, 2));
            }
        }

        public PointF CenterPoint
        {
            get
            {
                // Halving in float keeps odd spans exact: (0,0) to (3,4) gives (1.5,2).
                float xMiddle = ((endPoint.X - startPoint.X) / 2f);
                float yMiddle = ((endPoint.Y - startPoint.Y) / 2f);
                return new PointF(startPoint.X + xMiddle, startPoint.Y + yMiddle);
            }
        }
        public Point[] Points { get { return points; } }
        public GraphicsPath Path { get { return path; } }

        public void Paint(Graphics g, Pen pen, Brush brush)
        {
            g.FillPath(brush, path);
            g.DrawPath(pen, path);
        }

        public bool IsPointInside(Point point)
        {
            return path.IsVisible(point);
        }

        /// <summary>
        /// Lays the outline out in a local frame, with the tip at the origin and the shaft running
        /// down the Y axis to shaftLength. It then rotates the shape about the local midpoint and
        /// shifts that midpoint onto CenterPoint, so the tip lands on endPoint.
        /// </summary>
        private Point[] CalculateArrowPoints()
        {
            int shaftLength = Length;
            // Halving is integer: a shaftWidth of 5 gives shaftHalf 2, so the shaft spans -2 to 3.
            int shaftHalf = (shaftWidth / 2);

            Point startPointArrow = new Point(0, 0);
            Point endPointArrow = new Point(startPointArrow.X, startPointArrow.Y + shaftLength);
            Point rotatePointArrow = new Point(startPointArrow.X, startPointArrow.Y + (int)(shaftLength / 2f));
            PointF center = CenterPoint;

            float angle = CalcAngleFromPoint(new Point((int)(endPoint.X - center.X), (int)(endPoint.Y - center.Y)));

            Matrix myMatrix = new Matrix();
            // Both steps use Append, so the rotation happens before the translation and the shape
            // turns about its own midpoint.
            myMatrix.RotateAt(angle, rotatePointArrow, MatrixOrder.Append);

            // Trace start (10,10) and end (10,0). The length is 10, the center is (10,5), the
            // angle is 0 and the shift is (10,0), so the tip (0,0) lands on (10,0).
            float viewMoveX = center.X - rotatePointArrow.X;
            float viewMoveY = center.Y - rotatePointArrow.Y;
            myMatrix.Translate(viewMoveX, viewMoveY, MatrixOrder.Append);

            Point[] points;
            if (arrowHeadMiddleWidth > 0)
            {
                points = new Point[9];
                // The points run left tail, left shaft corner at y = arrowHeadLength, left barb at
                // y = arrowHeadLengthFromShaft, inner point, tip, then the mirror images on the
                // right.
                points[0] = new Point((shaftHalf * -1), endPointArrow.Y);
                points[1] = new Point(points[0].X, arrowHeadLength);
                points[2] = new Point((arrowHeadWidth / 2) * -1, arrowHeadLengthFromShaft);
                points[3] = new Point((-1 * (arrowHeadMiddleWidth / 2)), (arrowHeadLengthFromShaft / 2));
                points[4] = new Point(0, 0);
                points[5] = new Point((arrowHeadMiddleWidth / 2), (arrowHeadLengthFromShaft / 2));
                points[6] = new Point((arrowHeadWidth / 2), arrowHeadLengthFromShaft);
                points[7] = new Point(points[1].X + shaftWidth, points[1].Y);
                points[8] = new Point(points[0].X + shaftWidth, points[0].Y);
            }
            else
            {
                points = new Point[7];
                points[0] = new Point((shaftHalf * -1), endPointArrow.Y);
                points[1] = new Point(points[0].X, arrowHeadLength);
                points[2] = new Point((arrowHeadWidth / 2) * -1, arrowHeadLengthFromShaft);
                points[3] = new Point(0, 0);
                points[4] = new Point((arrowHeadWidth / 2), arrowHeadLengthFromShaft);
                points[5] = new Point(points[1].X + shaftWidth, points[1].Y);
                points[6] = new Point(points[0].X + shaftWidth, points[0].Y);
            }

            myMatrix.TransformPoints(points);
            return points;
        }

        private GraphicsPath CalculateGraphicsPath()
        {
            points = CalculateArrowPoints();
            GraphicsPath graphicsPath = new GraphicsPath();
            if (arrowHeadMiddleWidth > 0)
            {
                graphicsPath.AddLine(points[0], points[1]); 
                graphicsPath.AddLine(points[1], points[2]);
                // Each side curves from the barb through the inner point to the tip, and
                // arrowHeadCurveTension sets how far the curve bows.
                graphicsPath.AddCurve(new[] { points[2], points[3], points[4] }, arrowHeadCurveTension);
                graphicsPath.AddCurve(new[] { points[4], points[5], points[6] }, arrowHeadCurveTension);
                graphicsPath.AddLine(points[6], points[7]);
                graphicsPath.AddLine(points[7], points[8]);
            }
            else
            {
                graphicsPath.AddLines(points);
            }
            // Closing the figure adds the edge across the tail, from the last point back to the
            // first.
            graphicsPath.CloseFigure();
            return graphicsPath;
        } 

        /// <summary>
        /// Turns a vector in screen coordinates (Y down) into a clockwise rotation in degrees, with
        /// straight up as 0. Each quadrant takes a base of 90, 180, 270 or 360 and subtracts the
        /// arctangent of its two legs.
        /// </summary>
        private float CalcAngleFromPoint(Point point)
        {
            int a, c, degree;
            if (point.X >= 0 && point.Y < 0)
            {
                a = point.X;
                c = point.Y * (-1);
                degree = 90;

            }
            else if (point.X >= 0 && point.Y >= 0)
            {
                a = point.Y;
                c = point.X;
                degree = 180;
            }
            else if (point.X < 0 && point.Y >= 0)
            {
                a = point.X * (-1);
                c = point.Y;
                degree = 270;
            }
            else
            {
                c = point.X * (-1);
                a = point.Y * (-1);
                degree = 360;
            }

            // When a is 0, the double division gives infinity and Atan gives 90°. So (0,-5) gives
            // 0, (5,0) gives 90, (0,5) gives 180, and (-5,-5) gives 360 - 45 = 315.
            var tanb = Math.Atan(c / (double)a);
            return degree - (float)(tanb * (180.0 / Math.PI));
        }
    }
}
