/*
 * Draws a straight line between the centres of two point controls by clipping a label to a thin
 * six-sided polygon around the segment. UpdateRegion first sizes the label to the bounding box of
 * both centres, padded by half the line width, then builds the clip shape in label-local
 * coordinates. Nothing here listens for the points moving, so UpdateRegion must be called again
 * whenever either centre changes.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace libPolygon
{
    internal class CLineControl : Label
    {
        public const int PIX_LINE_WIDTH = 3;

        private int _lineWidth = PIX_LINE_WIDTH;
        public int LineWidth
        {
            get
            {
                return _lineWidth;
            }
            set
            {
                _lineWidth = value;
                UpdateRegion();
            }
        }

        private CPointControl _pt1;
        public CPointControl pt1
        {
            get
            {
                return _pt1;
            }
        }

        private CPointControl _pt2;
        public CPointControl pt2
        {
            get
            {
                return _pt2;
            }
        }

        public CLineControl(CPointControl pt1, CPointControl pt2)
        {
            AutoSize = false;
            Text = "";
            Cursor = Cursors.Hand;
            _pt1 = pt1;
            _pt2 = pt2;
            UpdateRegion();
            Visible = true;
        }

        public void UpdateRegion()
        {
            // p is half the width rounded up, e.g. width 3 gives 2; it pads every side of the box
            // and sets the band's thickness.
            var p = (this._lineWidth + 1) / 2;
            var center1 = _pt1.CenterLocation;
            var center2 = _pt2.CenterLocation;
            // Example: centres (10,10) and (50,30) with p = 2 give left 8, top 8, width 44, height
            // 24.
            var left = Math.Min(center1.X, center2.X) - p;
            var top = Math.Min(center1.Y, center2.Y) - p;
            var w = Math.Abs(center2.X - center1.X) + p * 2;
            var h = Math.Abs(center2.Y - center1.Y) + p * 2;
            this.SetBounds(left, top, w, h);
            var ps = new List<Point>();
            // fpt is the left-hand centre; when both X values match, center2 is taken.
            var fpt = (center1.X < center2.X) ? center1 : center2;
            var spt = fpt.Equals(center1) ? center2 : center1;
            fpt = new Point(fpt.X - left, fpt.Y - top);
            spt = new Point(spt.X - left, spt.Y - top);
            // Each end adds the endpoint plus two points offset by p; local ends (2,2) and (42,22)
            // give (4,2), (2,2), (2,4), (40,22), (42,22), (42,20).
            ps.Add(new Point(fpt.X + p, fpt.Y));
            ps.Add(fpt);
            if (fpt.Y < spt.Y)
            {
                ps.Add(new Point(fpt.X, fpt.Y + p));
                ps.Add(new Point(spt.X - p, spt.Y));
                ps.Add(spt);
                ps.Add(new Point(spt.X, spt.Y - p));
            }
            else
            {
                ps.Add(new Point(fpt.X, fpt.Y - p));
                ps.Add(new Point(spt.X - p, spt.Y));
                ps.Add(spt);
                ps.Add(new Point(spt.X, spt.Y + p));
            }
            var paths = new GraphicsPath();
            paths.AddPolygon(ps.ToArray());
            paths.CloseAllFigures();
            this.Region = new Region(paths);
        }

        protected override void OnParentChanged(EventArgs e)
        {
            if (this.Parent!= null)
            {
                // Sending the line to the back of its parent's z-order keeps sibling controls
                // drawn over it clickable.
                this.SendToBack();
            }
            base.OnParentChanged(e);
        }
    }
}
