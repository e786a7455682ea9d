using System.Drawing;
using System.Windows.Forms;
using libPolygon;
using Xunit;

namespace CsTests
{
    public class PolygonTests
    {
        // A container whose mouse events the test raises, as the user's clicks and drags would.
        class Canvas : Panel
        {
            public Canvas()
            {
                Size = new Size(320, 240);
                CreateControl();
            }
            public void Click(int x, int y) { OnMouseClick(new MouseEventArgs(MouseButtons.Left, 1, x, y, 0)); }
            public void Drag(Point from, Point to)
            {
                OnMouseDown(new MouseEventArgs(MouseButtons.Left, 1, from.X, from.Y, 0));
                OnMouseMove(new MouseEventArgs(MouseButtons.Left, 0, to.X, to.Y, 0));
                OnMouseUp(new MouseEventArgs(MouseButtons.Left, 1, to.X, to.Y, 0));
            }
        }

        [Fact]
        public void ClicksAddCornersToTheActivatedPolygonOnly()
        {
            using (Canvas canvas = new Canvas())
            using (CPolygonMgr mgr = new CPolygonMgr(2, canvas))
            {
                int changedIndex = -1;
                mgr.PointsChanged += (s, e) => changedIndex = e.Index;
                mgr.ActivateIndex = 1;
                canvas.Click(10, 10);
                canvas.Click(100, 10);
                canvas.Click(100, 80);
                Assert.Equal(1, changedIndex);
                Assert.Equal(new[] { new Point(10, 10), new Point(100, 10), new Point(100, 80) }, mgr.GetPolygon(1).Points);
                Assert.Null(mgr.GetPolygon(0).Points);
                Assert.True(mgr.Changed);

                mgr.ActivateIndex = 0;
                Assert.False(mgr.GetPolygon(1).Activated);
                canvas.Click(50, 50);
                Assert.Equal(3, mgr.GetPolygon(1).Points.Length);
                Assert.Single(mgr.GetPolygon(0).Points);

                // A disabled polygon takes no more corners, even while selected.
                mgr.GetPolygon(0).Enabled = false;
                canvas.Click(60, 60);
                Assert.Single(mgr.GetPolygon(0).Points);
            }
        }

        [Fact]
        public void DraggingDrawsARectangleAndTooSmallOnesAreDropped()
        {
            using (Canvas canvas = new Canvas())
            using (CRectMgr mgr = new CRectMgr(canvas, true, 4, false, CRectMgr.Modes.List))
            {
                int changed = -1;
                mgr.RectChanged += (s, e) => changed = e.Index;
                mgr.AddMode = true;
                canvas.Drag(new Point(120, 90), new Point(20, 30));
                Assert.Equal(0, changed);
                Assert.Equal(1, mgr.Count);
                Assert.Equal(new Rectangle(20, 30, 100, 60), mgr.GetRectangles()[0]);
                Assert.Same(mgr.GetRectByIndex(0), mgr.SelectedItem);

                canvas.Drag(new Point(200, 200), new Point(201, 201));
                Assert.Equal(1, mgr.Count);

                // Removing a rectangle that is not the selected one keeps the selection.
                canvas.Drag(new Point(130, 30), new Point(180, 90));
                canvas.Drag(new Point(200, 30), new Point(250, 90));
                CRect third = mgr.GetRectByIndex(2);
                Assert.Same(third, mgr.SelectedItem);
                mgr.Remove(1);
                Assert.Same(third, mgr.SelectedItem);
                Assert.Equal(1, mgr.SelectedIndex);
            }
        }

        [Fact]
        public void OvalModeDrawsIntoThePickedEmptySlot()
        {
            using (Canvas canvas = new Canvas())
            using (CRectMgr mgr = new CRectMgr(canvas, true, 4, false, CRectMgr.Modes.Oval))
            {
                mgr.SelectedIndex = 3;
                Assert.Equal(3, mgr.SelectedIndex);
                canvas.Drag(new Point(20, 30), new Point(120, 90));
                Assert.Equal(new Rectangle(20, 30, 100, 60), mgr.GetRectangles()[3]);
                Assert.Null(mgr.GetRectByIndex(0));
            }
        }
    }
}
