using System.Drawing;

namespace libTools
{
    /// <summary>
    /// Converts between a rectangle and its four corner points.
    /// </summary>
    public static class CDrawing
    {
        public enum RectToPointsModes
        {
            /// <summary>Starts at the left-top corner and goes clockwise.</summary>
            LeftTop,
        }

        public static Point[] RectangleToPoints(Rectangle rect, RectToPointsModes mode)
        {
            return new Point[]
            {
                new Point(rect.Left, rect.Top),
                new Point(rect.Right, rect.Top),
                new Point(rect.Right, rect.Bottom),
                new Point(rect.Left, rect.Bottom),
            };
        }

        /// <summary>
        /// The smallest rectangle that holds every point.
        /// </summary>
        public static Rectangle PointsToRectangle(Point[] points)
        {
            int left = int.MaxValue, top = int.MaxValue, right = int.MinValue, bottom = int.MinValue;
            foreach (Point p in points)
            {
                left = System.Math.Min(left, p.X);
                top = System.Math.Min(top, p.Y);
                right = System.Math.Max(right, p.X);
                bottom = System.Math.Max(bottom, p.Y);
            }
            return Rectangle.FromLTRB(left, top, right, bottom);
        }
    }
}
