/*
 * Turns a label on a container into a selectable rectangle or oval that the mouse can move and
 * resize. The label's back colour is the only record of two flags, selected and enabled, spread
 * over four colours. Hovering with no button records which edges the cursor touches in _adjust and
 * picks a cursor; a left press snapshots bounds and position through StartAdjust, and each
 * left-button move calls Adjust, which moves or resizes within the parent, keeps at least 20 by 20
 * pixels and raises RectChanged. SetRegion clips the label to a thin frame with glyphs, or in
 * masked mode shows the index as text.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace libPolygon
{
    public class CRect : IDisposable
    {
        /// <summary>
        /// Move takes precedence over any edge. Left with top and right with bottom give NWSE, left
        /// with bottom and right with top give NESW; a single side gives WE or NS, and null or no
        /// flag gives the default cursor.
        /// </summary>
        internal static Cursor GetCursor(CAdjustInfo info)
        {
            if (info == null) return Cursors.Default;
            if (info.move) return Cursors.Hand;
            if (info.left)
            {
                if (info.top) return Cursors.SizeNWSE;
                if (info.bottom) return Cursors.SizeNESW;
                return Cursors.SizeWE;
            }
            if (info.right)
            {
                if (info.top) return Cursors.SizeNESW;
                if (info.bottom) return Cursors.SizeNWSE;
                return Cursors.SizeWE;
            }
            if (info.top || info.bottom) return Cursors.SizeNS;
            return Cursors.Default;
        }
        /// <summary>
        /// Only this font's family and style are used when drawing the index; the size comes from
        /// the label each time.
        /// </summary>
        private static readonly Font lblFnt = new Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Pixel);
        internal static readonly Size MinimumSize = new Size(20, 20);

        #region  --------------------------------------------------------------------------公开接口
        public event EventHandler SelectedChanged;
        public event EventHandler RectChanged;
        public event EventHandler EnabledChanged;

        public string Name
        {
            get
            {
                return _name;
            }
            set
            {
                _name = value;
                // The name is part of the clip shape, so the region is rebuilt.
                SetRegion();
            }
        }
        internal Label label
        {
            get
            {
                return lbl;
            }
        }

        /// <summary>
        /// Zero-based; it is drawn one-based, and a negative value draws no number.
        /// </summary>
        public int Index
        {
            get
            {
                return _index;
            }
            set
            {
                _index = value;
                SetRegion();
            }
        }

        string _name = string.Empty;
        /// <summary>
        /// When false, edge hits are never reported, so every left drag moves the shape.
        /// </summary>
        public bool Sizeable = true;

        public bool Selected
        {
            get
            {
                // Either activated colour counts as selected, enabled or not.
                if (this.lbl.BackColor == CCommonInfo.COLOR_ACTIVATED_LINE) return true;
                if (this.lbl.BackColor == CCommonInfo.COLOR_DISABLED_ACTIVATED_LINE) return true;
                return false;
            }
            set
            {
                // The setter swaps only between the two colours of the current enabled state; a
                // colour outside the four is left as it is.
                var color = lbl.BackColor;
                if (value)
                {
                    if (lbl.BackColor == CCommonInfo.COLOR_UNACTIVATED_LINE)
                    {
                        color = CCommonInfo.COLOR_ACTIVATED_LINE;
                    }
                    else if (lbl.BackColor == CCommonInfo.COLOR_DISABLED_UNACTIVATED_LINE)
                    {
                        color = CCommonInfo.COLOR_DISABLED_ACTIVATED_LINE;
                    }
                }
                else
                {
                    if (lbl.BackColor == CCommonInfo.COLOR_ACTIVATED_LINE)
                    {
                        color = CCommonInfo.COLOR_UNACTIVATED_LINE;
                    }
                    else if (lbl.BackColor == CCommonInfo.COLOR_DISABLED_ACTIVATED_LINE)
                    {
                        color = CCommonInfo.COLOR_DISABLED_UNACTIVATED_LINE;
                    }
                }
                // SelectedChanged fires only on a real colour change; selecting an already
                // selected shape raises nothing but still brings it to the front.
                if (lbl.BackColor != color)
                {
                    lbl.BackColor = color;
                    if (SelectedChanged != null) SelectedChanged(this, new EventArgs());
                }
                if (value)
                {
                    lbl.BringToFront();
                }
            }
        }
        public bool Enabled
        {
            get
            {
                if (this.lbl.BackColor == CCommonInfo.COLOR_ACTIVATED_LINE) return true;
                if (this.lbl.BackColor == CCommonInfo.COLOR_UNACTIVATED_LINE) return true;
                return false;
            }
            set
            {
                var color = lbl.BackColor;
                if (value)
                {
                    if (lbl.BackColor == CCommonInfo.COLOR_DISABLED_ACTIVATED_LINE)
                    {
                        color = CCommonInfo.COLOR_ACTIVATED_LINE;
                    }
                    else if (lbl.BackColor == CCommonInfo.COLOR_DISABLED_UNACTIVATED_LINE)
                    {
                        color = CCommonInfo.COLOR_UNACTIVATED_LINE;
                    }
                }
                else
                {
                    if (lbl.BackColor == CCommonInfo.COLOR_ACTIVATED_LINE)
                    {
                        color = CCommonInfo.COLOR_DISABLED_ACTIVATED_LINE;
                    }
                    else if (lbl.BackColor == CCommonInfo.COLOR_UNACTIVATED_LINE)
                    {
                        color = CCommonInfo.COLOR_DISABLED_UNACTIVATED_LINE;
                    }
                }
                // EnabledChanged fires only on a real colour change, and the selection half of the
                // state is kept.
                if (lbl.BackColor != color)
                {
                    lbl.BackColor = color;
                    if (EnabledChanged != null) EnabledChanged(this, new EventArgs());
                }
            }
        }

        public Rectangle Rect
        {
            get
            {
                // Bounds are in the container's client coordinates; setting them rebuilds the
                // region for the new size.
                return lbl.Bounds;
            }
            set
            {
                lbl.Bounds = value;
                SetRegion();
            }
        }

        public bool Visible
        {
            get
            {
                return lbl.Visible;
            }
            set
            {
                if (value)
                {
                    // Showing re-adds the label only to a container remembered by an earlier hide;
                    // before any hide, _container is null and only the Visible flag changes.
                    if (_container != null) _container.Controls.Add(lbl);
                }
                else
                {
                    if (lbl.Parent != null)
                    {
                        // Hiding detaches the label from its parent and remembers that parent for
                        // the next show.
                        _container = lbl.Parent;
                        _container.Controls.Remove(lbl);
                    }
                }
                lbl.Visible = value;
            }
        }
        #endregion
        #region  --------------------------------------------------------------------------============
        private Label lbl;
        private Control _container;
        int _index = -1;
        /// <summary>
        /// Masked mode skips clipping; the index is shown as label text instead.
        /// </summary>
        private bool _masked;
        private bool _showIndex;
        private bool _oval;
        private void SetRegion()
        {
            // Font size in pixels is the shorter client side minus one, at least 1; a 40 by 30
            // client area gives 29.
            var fntSize = Math.Min(lbl.ClientSize.Width, lbl.ClientSize.Height) - 1;
            if (fntSize < 1) fntSize = 1;
            var fnt = new Font("Arial", fntSize, FontStyle.Bold, GraphicsUnit.Pixel);
            if (_masked)
            {
                if (_showIndex)
                {
                    lbl.Font = fnt;
                    // With a negative index the text is left as it was.
                    if (_index >= 0)
                    {
                        lbl.Text = (_index + 1).ToString();
                    }
                }
            }
            else
            {
                var paths = new GraphicsPath();
                try
                {
                    var rct = lbl.ClientRectangle;
                    if (_oval) paths.AddEllipse(rct); else paths.AddRectangle(rct);
                    // The two nested rectangles (or ovals) use the path's default alternate fill,
                    // leaving a 1-pixel frame. The text glyphs add to it.
                    rct.Inflate(-1, -1);
                    if (_oval) paths.AddEllipse(rct); else paths.AddRectangle(rct);
                    if (_index >= 0 && _showIndex)
                    {
                        var str = (_index + 1).ToString();
                        var g = lbl.CreateGraphics();
                        var size = g.MeasureString(str, fnt, lbl.ClientSize, StringFormat.GenericDefault);
                        g.Dispose();
                        // Example: a 40 by 30 label and a measured 20 by 25 string give text
                        // bounds (10, 2, 20, 25), centred in the label.
                        var textBounds = new Rectangle(
                            (int)((lbl.Width - size.Width) / 2),
                            (int)((lbl.Height - size.Height) / 2),
                            (int)size.Width, (int)size.Height
                            );
                        paths.AddString(str, lblFnt.FontFamily, (int)lblFnt.Style
                            , fntSize, textBounds, System.Drawing.StringFormat.GenericDefault);
                    }
                    if (!string.IsNullOrEmpty(_name))
                    {
                        // The name's em size is 80 percent of the shorter side, placed so that
                        // square is centred; a 50 by 40 client gives 32 and origin (9, 4).
                        var sz = Math.Min(lbl.ClientSize.Width, lbl.ClientSize.Height)*0.8F;
                        var pt = new PointF(
                            (lbl.ClientSize.Width - sz) / 2,
                            (lbl.ClientSize.Height - sz) / 2
                            );
                        paths.StartFigure();
                        paths.AddString(_name, new FontFamily("arial"), 0, sz, pt, StringFormat.GenericDefault);
                        paths.CloseFigure();
                    }
                    lbl.Region = new Region(paths);
                }
                finally
                {
                    if (paths != null) paths.Dispose();
                }
            }
        }

        internal void SetControl(int index, Control control, Rectangle bounds)
        {
            _index = index;
            lbl.SetBounds(bounds.X, bounds.Y, bounds.Width, bounds.Height);
            SetRegion();
            // The label is added only when it is not already inside the target control, so
            // repeated calls do not add it twice.
            if (!control.Contains(lbl))
            {
                control.Controls.Add(lbl);
            }
        }
        /// <summary>
        /// Hit test in container coordinates with a one-pixel band on both sides of each edge. For
        /// bounds from X 10 with width 40, points at X 9 to 11 set left and X 49 to 50 set right; a
        /// corner sets two flags. A point inside the real bounds touching no edge sets move;
        /// anything outside the inflated box returns all flags false.
        /// </summary>
        internal CAdjustInfo GetAdjustInfo(Point ptFromContainer)
        {
            var info = new CAdjustInfo();
            var rectBounds = lbl.Bounds;
            rectBounds.Inflate(1, 1);
            if (rectBounds.Contains(ptFromContainer))
            {
                if (Sizeable)
                {
                    if (Math.Abs(ptFromContainer.X - lbl.Left) <= 1) info.left = true;
                    if (Math.Abs(ptFromContainer.X - lbl.Right) <= 1) info.right = true;
                    if (Math.Abs(ptFromContainer.Y - lbl.Top) <= 1) info.top = true;
                    if (Math.Abs(ptFromContainer.Y - lbl.Bottom) <= 1) info.bottom = true;
                }
                // Move needs the point inside the real bounds, so the outer band alone never
                // moves.
                if (!info.HasDirections && lbl.Bounds.Contains(ptFromContainer))
                {
                    info.move = true;
                }
            }
            else
            {
                info.clear();
            }
            return info;
        }

        /// <summary>
        /// Drag state captured by StartAdjust; Adjust measures every move from the press point and
        /// bounds rather than adding up steps.
        /// </summary>
        private Point _oldXY = Point.Empty;
        private Rectangle _oldBounds = Rectangle.Empty;
        /// <summary>
        /// Shared with the mouse handlers: the constructor replaces null with one instance that
        /// hover moves fill and StartAdjust receives back.
        /// </summary>
        private CAdjustInfo _adjust = null;
        internal void StartAdjust(Point pt, CAdjustInfo info)
        {
            // Starting a drag selects the shape, which may raise SelectedChanged.
            Selected = true;
            _oldBounds = lbl.Bounds;
            _oldXY = pt;
            _adjust = info;
        }
        internal void Adjust(Point pt)
        {
            if (_adjust.move)
            {
                // The top-left corner is clamped so the label stays inside the parent; a
                // 300-pixel-wide client and a 40-pixel label allow X 0 to 260.
                var ptLocation = _oldBounds.Location + new Size(pt.X - _oldXY.X, pt.Y - _oldXY.Y);
                if (ptLocation.X < 0) ptLocation.X = 0;
                if (ptLocation.X > (lbl.Parent.ClientSize.Width - lbl.Width))
                {
                    ptLocation.X = lbl.Parent.ClientSize.Width - lbl.Width;
                }
                if (ptLocation.Y < 0) ptLocation.Y = 0;
                if (ptLocation.Y > (lbl.Parent.ClientSize.Height - lbl.Height))
                {
                    ptLocation.Y = lbl.Parent.ClientSize.Height - lbl.Height;
                }
                lbl.Location = ptLocation;
            }
            else
            {
                var ptAdd = new Point(pt.X - _oldXY.X, pt.Y - _oldXY.Y);
                var rct = _oldBounds;
                if (_adjust.left)
                {
                    var r = rct.Right;
                    var x = rct.X + ptAdd.X;
                    if (x < 0) x = 0;
                    if (x > (r - MinimumSize.Width)) x = r - MinimumSize.Width;
                    rct.X = x;
                    rct.Width = r - x;
                }
                else if (_adjust.right)
                {
                    // The right side stays between X plus 20 and the parent's client width; top
                    // and bottom follow the same rules vertically.
                    var r = rct.Right + ptAdd.X;
                    if (r < (rct.X + MinimumSize.Width)) r = (rct.X + MinimumSize.Width);
                    if (r > lbl.Parent.ClientSize.Width)
                    {
                        r = lbl.Parent.ClientSize.Width;
                    }
                    rct.Width = r - rct.X;
                }

                if (_adjust.top)
                {
                    var b = rct.Bottom;
                    var y = rct.Y + ptAdd.Y;
                    if (y < 0) y = 0;
                    if (y > (b - MinimumSize.Height)) y = b - MinimumSize.Height;
                    rct.Y = y;
                    rct.Height = b - y;
                }
                else if (_adjust.bottom)
                {
                    var b = rct.Bottom + ptAdd.Y;
                    if (b < (rct.Y + MinimumSize.Height)) b = (rct.Y + MinimumSize.Height);
                    if (b > lbl.Parent.ClientSize.Height)
                    {
                        b = lbl.Parent.ClientSize.Height;
                    }
                    rct.Height = b - rct.Y;
                }
                // New bounds need a new region, and Update repaints the parent at once so
                // uncovered areas are redrawn while dragging.
                lbl.Bounds = rct;
                SetRegion();
                lbl.Parent.Update();
            }
            // Raised on every left-button move, for moves and resizes, even when the bounds did
            // not change.
            if (RectChanged != null) RectChanged(this, new EventArgs());
        }
        #endregion
        #region  --------------------------------------------------------------------------构造函数
        internal CRect(bool Masked, bool showIndex, bool oval)
        {
            _adjust = new CAdjustInfo();
            lbl = new System.Windows.Forms.Label();
            lbl.MouseDown += new MouseEventHandler(lbl_MouseDown);
            lbl.MouseMove += new MouseEventHandler(lbl_MouseMove);
            lbl.MouseUp += new MouseEventHandler(lbl_MouseUp);
            lbl.Text = "";
            // Starts disabled and unselected, so Selected = false below finds nothing to change
            // and raises no event.
            lbl.BackColor = CCommonInfo.COLOR_DISABLED_UNACTIVATED_LINE;
            lbl.TextAlign = ContentAlignment.MiddleCenter;
            this.Selected = false;
            lbl.Visible = true;
            _masked = Masked;
            _showIndex = showIndex;
            _oval = oval;
        }
        private bool _disposed = false;
        /// <summary>
        /// 释放占用的控件
        /// </summary>
        public void Dispose()
        {
            if (_disposed) return;
            _disposed = true;
            // Handlers are detached and the label removed from its parent before disposal; repeat
            // calls return early.
            lbl.MouseDown -= new MouseEventHandler(lbl_MouseDown);
            lbl.MouseMove -= new MouseEventHandler(lbl_MouseMove);
            lbl.MouseUp -= new MouseEventHandler(lbl_MouseUp);
            if (lbl.Parent != null)
            {
                lbl.Parent.Controls.Remove(lbl);
            }
            lbl.Dispose();
            GC.SuppressFinalize(this);
        }
        #endregion

        void lbl_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button != MouseButtons.Left) return;
            // Mouse coordinates pass through screen space into the container's client coordinates,
            // the space StartAdjust and Adjust work in.
            var pt = lbl.Parent.PointToClient(lbl.PointToScreen(e.Location));
            // The flags passed are those the last hover move computed.
            StartAdjust(pt, this._adjust);
        }

        void lbl_MouseMove(object sender, MouseEventArgs e)
        {
            var pt = lbl.Parent.PointToClient(lbl.PointToScreen(e.Location));
            switch (e.Button)
            {
                case MouseButtons.Left:
                    Adjust(pt);
                    break;
                case MouseButtons.None:
                    // Hover recomputes the flags from label-local coordinates; for a client width
                    // of 40, X 0 to 1 is left and X 39 or more is right, and left wins over right.
                    this._adjust.clear();
                    if (Sizeable)
                    {
                        if (e.X <= 1) _adjust.left = true;
                        else if (e.X >= (lbl.ClientSize.Width - 1)) _adjust.right = true;

                        if (e.Y <= 1) _adjust.top = true;
                        else if (e.Y >= (lbl.ClientSize.Height - 1)) _adjust.bottom = true;
                    }
                    // Without an edge the press will move the shape, and the cursor shows which.
                    _adjust.move = !_adjust.HasDirections;
                    lbl.Cursor = GetCursor(_adjust);
                    break;
            }
        }

        void lbl_MouseUp(object sender, MouseEventArgs e)
        {
            // Releasing any mouse button selects the shape.
            Selected = true;
        }
    }

    
}
