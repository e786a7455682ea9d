using System.Drawing;
using libTools;
using Xunit;

namespace CsTests
{
    public class DrawingTests
    {
        [Fact]
        public void RectangleToPointsAndBack()
        {
            Rectangle rect = new Rectangle(10, 20, 30, 40);
            Point[] corners = CDrawing.RectangleToPoints(rect, CDrawing.RectToPointsModes.LeftTop);
            Assert.Equal(new[] { new Point(10, 20), new Point(40, 20), new Point(40, 60), new Point(10, 60) }, corners);
            Assert.Equal(rect, CDrawing.PointsToRectangle(new[] { corners[2], corners[0] }));
        }
    }
}
