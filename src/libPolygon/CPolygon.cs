/*
 * Manages an editable polygon on a WinForms control, built from child controls: a point control
 * for each corner, a line control for each edge, and a name label shaped to its text. Setting
 * Points, or left-clicking the parent while the polygon is selected, adds corners after the
 * checked one. Right-clicking a corner removes it, and each change rebuilds every edge through
 * UpdateLines. Dragging an edge or the label with the left button moves all corners, edges and the
 * label by the same offset, with the _moving flag stopping per-corner edge updates during that
 * move. Edges and the label are added to the parent's controls, so SetParent has to come before
 * two or more corners exist.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;

namespace libPolygon
{
    /// <summary>
    /// Owns its corner controls, edge controls and label; Dispose detaches them and unhooks the
    /// parent's click handler.
    /// </summary>
    public class CPolygon : IDisposable
    {
        bool _enabled = true;
        #region Public Members
        /// <summary>
        /// 顶点个数的最大值
        /// </summary>
        public const int POINT_COUNT_MAX = 8;
        /// <summary>
        /// 形状是否被选中状态改变
        /// </summary>
        internal event EventHandler ActivatedChanged;
        /// <summary>
        /// 形状顶点坐标发生改变事件
        /// </summary>
        internal event EventHandler PointsChanged;
        /// <summary>
        /// 激发形状顶点坐标发生改变的事件
        /// </summary>
        protected virtual void OnPointsChanged()
        {
            // Marks the shape as edited before notifying, so Changed is already true when handlers
            // run; the Points setter clears it again after a load.
            _changed = true;
            RaiseEvent(PointsChanged);
        }
        private void RaiseEvent(EventHandler handler)
        {
            if (handler != null)
            {
                handler(this, new EventArgs());
            }
        }
        /// <summary>
        /// 图形顶点是否改变
        /// </summary>
        public bool Changed
        {
            get { return _changed; }
        }
        /// <summary>
        /// 图形顶点坐标
        /// </summary>
        public Point[] Points
        {
            get
            {
                // An empty polygon yields null rather than an empty array, which matches the
                // setter treating null as clearing.
                if (_points.Count <= 0)
                {
                    return null;
                }
                Point[] points = new Point[_points.Count];
                for (int i = 0; i < _points.Count; i++)
                {
                    // Corners are reported in list order, which is also the order the edges
                    // connect them, using each point control's center.
                    points[i] = _points[i].CenterLocation;
                }
                return points;
            }
            set
            {
                // Old corners are always dropped first, so assigning null or an empty array leaves
                // no corners.
                RemoveAllPoints();
                if (value == null)
                {
                    return;
                }
                for (int i = 0; i < value.Length; i++)
                {
                    // AddPoint ignores entries once LineCountMax corners exist, so any extra
                    // values are dropped without notice.
                    AddPoint(value[i]);
                }
                // Edges are rebuilt once after all corners are in, and Changed is reset so that a
                // load by code does not count as an edit.
                UpdateLines();
                _changed = false;
            }
        }

        /// <summary>
        /// 图形是否允许被选择、调整顶点坐标、形状
        /// </summary>
        public bool Enabled
        {
            get { return _enabled; }
            set
            {
                // Assigning the same value does nothing, so colors are repainted only on a real
                // change.
                if (value == _enabled)
                {
                    return;
                }
                _enabled = value;
                SetLinesColor();
            }
        }

        bool _activated = false;
        /// <summary>
        /// 图形是否被选择
        /// </summary>
        public bool Activated
        {
            get { return _activated; }
            set
            {
                if (value == _activated)
                {
                    return;
                }
                // The flag is stored before SetLinesColor so that LineColor reads the new state.
                _activated = value;
                SetLinesColor();
                if (value)
                {
                    // On selection, a corner is checked so clicks have an insertion point; then
                    // edges, corners and label are raised in that order, leaving corners above
                    // edges and the label on top.
                    CheckPoint();
                    foreach (CLineControl line in _lines)
                    {
                        line.BringToFront();
                    }
                    foreach (CPointControl pt in _points)
                    {
                        pt.BringToFront();
                    }
                    if (_lblText != null)
                    {
                        _lblText.BringToFront();
                    }
                }
                // Raised for both selection and deselection, but not when the value is unchanged.
                RaiseEvent(ActivatedChanged);
            }
        }
        #endregion
        #region Private members
        /// <summary>
        /// Picks one of four colors from the two flags, for example enabled and not selected gives
        /// COLOR_UNACTIVATED_LINE, and disabled but selected gives COLOR_DISABLED_ACTIVATED_LINE.
        /// </summary>
        private Color LineColor
        {
            get
            {
                if (!_enabled)
                {
                    if (!Activated)
                    {
                        return CCommonInfo.COLOR_DISABLED_UNACTIVATED_LINE;
                    }
                    else
                    {
                        return CCommonInfo.COLOR_DISABLED_ACTIVATED_LINE;
                    }
                }
                else
                {
                    if (!Activated)
                    {
                        return CCommonInfo.COLOR_UNACTIVATED_LINE;
                    }
                    else
                    {
                        return CCommonInfo.COLOR_ACTIVATED_LINE;
                    }
                }
            }
        }
        /// <summary>
        /// Checks the last corner only when no corner is checked; with no corners it does nothing.
        /// </summary>
        private void CheckPoint()
        {
            if (_points.Count <= 0)
            {
                return;
            }
            foreach (CPointControl pt in _points)
            {
                if (pt.Checked)
                {
                    return;
                }
            }
            _points[_points.Count - 1].Checked = true;
        }
        /// <summary>
        /// The label takes the same background as the edges; its text shape comes from the Region
        /// set in UpdateTextLabel.
        /// </summary>
        private void SetLinesColor()
        {
            Color color = LineColor;
            if (_lblText != null)
            {
                _lblText.BackColor = color;
            }
            foreach (CLineControl line in _lines)
            {
                line.BackColor = color;
            }
        }
        /// <summary>
        /// 最大图形顶点数
        /// </summary>
        public int LineCountMax
        {
            // Only AddPoint reads this cap, so lowering it keeps existing corners and only blocks
            // further additions.
            get { return _LineCountMax; }
            set { _LineCountMax = value; }
        }
        private int _LineCountMax = POINT_COUNT_MAX;
        #endregion
        #region name label
        private string _name = string.Empty;
        /// <summary>
        /// Pixel size of the Arial font used both to measure the name and to outline it into the
        /// label region.
        /// </summary>
        const int NAME_TEXT_SIZE = 32;
        /// <summary>
        /// 获取或设置图形显示的文本内容
        /// </summary>
        public string name
        {
            get { return _name; }
            set
            {
                // Every assignment rebuilds the label, even with the same text; a null or empty
                // name hides it.
                _name = value;
                UpdateTextLabel();
            }
        }
        #endregion
        public CPolygon()
        {
            // The label is created hidden and without a parent; it appears only once a parent, a
            // name and at least one corner exist.
            _points = new List<CPointControl>();
            _lines = new List<CLineControl>();
            InitTextLabel();
        }

        #region name label func
        private void InitTextLabel()
        {
            _lblText = new Label();
            _lblText.AutoSize = false;
            _lblText.Margin = new Padding(0);
            _lblText.Text = string.Empty;
            _lblText.Visible = false;
            _lblText.Cursor = Cursors.Hand;
            // The label shares the edge mouse handlers, so grabbing the name also drags the whole
            // polygon.
            _lblText.MouseDown += new MouseEventHandler(line_MouseDown);
            _lblText.MouseMove += new MouseEventHandler(line_MouseMove);
            _lblText.MouseUp += new MouseEventHandler(line_MouseUp);
        }
        /// <summary>
        /// Moves the label to the current parent: nothing happens if it is already there; otherwise
        /// it leaves any old parent and joins the new one if one is set.
        /// </summary>
        private void InitTextLabelParent()
        {
            if (_lblText == null)
            {
                return;
            }
            if (_lblText.Parent != null)
            {
                if (_lblText.Parent.Equals(_parent))
                {
                    return;
                }
                _lblText.Parent.Controls.Remove(_lblText);
            }
            if (_parent == null)
            {
                return;
            }
            _parent.Controls.Add(_lblText);
        }
        private void UpdateTextLabel()
        {
            if (_lblText == null)
            {
                return;
            }
            // Reattached first so it is measured and bounded against the current parent; without a
            // parent there is nothing to place.
            InitTextLabelParent();

            if (_lblText.Parent == null)
            {
                return;
            }

            // The previous text region is disposed before a new one is built, so repeated updates
            // do not keep old regions alive.
            if (_lblText.Region != null)
            {
                _lblText.Region.Dispose();
                _lblText.Region = null;
            }

            if (string.IsNullOrEmpty(_name) ||
                _points.Count <= 0)
            {
                _lblText.Visible = false;
                return;
            }

            // The bounding box of all point controls starts from the first corner's bounds and
            // grows over the others below.
            int left = _points[0].Left;
            int top = _points[0].Top;
            int right = _points[0].Right;
            int bottom = _points[0].Bottom;

            int TextW, TextH, RealW, RealH;
            using (Font font = new Font("arial", NAME_TEXT_SIZE, FontStyle.Regular, GraphicsUnit.Pixel))
            {
                SizeF size;

                // The label's handle is used only to get a Graphics for measuring the name at the
                // chosen font size.
                using (Graphics g = Graphics.FromHwnd(_lblText.Handle))
                {
                    size = g.MeasureString(name, font);
                    RealW = TextW = (int)size.Width;
                    RealH = TextH = (int)size.Height;
                }
            }
            int x;
            int y;
            // With several corners the label is at least as big as the bounding box and centered
            // on it, floored at zero. Example: corners from left 100 to right 300 with text 80
            // wide give RealW 200 and x = 100 + (300 - 100 - 200) / 2 = 100; a box only 50 wide
            // gives RealW 80 and x = left - 15.
            if (_points.Count > 1)
            {
                CPointControl ptControl;
                for (int i = 1; i < _points.Count; i++)
                {
                    ptControl = _points[i];
                    left = Math.Min(left, ptControl.Left);
                    top = Math.Min(top, ptControl.Top);
                    right = Math.Max(right, ptControl.Right);
                    bottom = Math.Max(bottom, ptControl.Bottom);
                }

                RealW = Math.Max(RealW, right - left);
                RealH = Math.Max(RealH, bottom - top);
                x = Math.Max(0, left + (right - left - RealW) / 2);
                y = Math.Max(0, top + (bottom - top - RealH) / 2);
            }
            else
            {
                // A single corner puts the label at that corner's top-left, at the text's own
                // size.
                x = left;
                y = top;
            }
            // Any label past the parent's right or bottom edge is shifted back by its own size so
            // its far side lines up with that edge.
            if (x + RealW >= _parent.ClientRectangle.Right)
            {
                x = _parent.ClientRectangle.Right - RealW;
            }
            y = y + RealH < _parent.ClientRectangle.Bottom ? y : _parent.ClientRectangle.Bottom - RealH;
            _lblText.SetBounds(x, y, RealW, RealH);
            using (System.Drawing.Drawing2D.GraphicsPath path = new System.Drawing.Drawing2D.GraphicsPath())
            {
                // The text outline is offset to sit centered in the label, and the Region clips
                // the label to those glyph shapes, so only the letters show in the line color.
                path.AddString(name,
                    new FontFamily("arial"),
                    (int)FontStyle.Regular,
                    NAME_TEXT_SIZE, new Point((RealW - TextW) / 2, (RealH - TextH) / 2),
                    StringFormat.GenericDefault);
                _lblText.Region = new Region(path);
            }
            _lblText.BackColor = this.LineColor;
            _lblText.BringToFront();
            _lblText.Visible = true;
        }
        #endregion

        #region parent
        /// <summary>
        /// Moves click handling to the new parent: the old parent's handler is removed, edges are
        /// rebuilt, and the label is re-parented; passing null detaches everything.
        /// </summary>
        internal void SetParent(Control parent)
        {
            if (_parent != null)
            {
                // Removing a fresh delegate works because delegates to the same method on the same
                // target compare equal.
                _parent.MouseClick -= new MouseEventHandler(_parent_MouseClick);
            }
            _parent = parent;
            if (_parent != null)
            {
                UpdateLines();
                _parent.MouseClick += new MouseEventHandler(_parent_MouseClick);
            }
            InitTextLabelParent();
        }
        private void _parent_MouseClick(object sender, MouseEventArgs e)
        {
            // Only a selected, enabled polygon adds corners, and only on a left click.
            if (!_activated || !_enabled)
            {
                return;
            }
            if (e.Button != MouseButtons.Left)
            {
                return;
            }
            // The click point becomes a corner after the checked one, then all edges are rebuilt
            // and PointsChanged marks the edit.
            AddPoint(e.Location);
            UpdateLines();
            OnPointsChanged();
        }
        #endregion

        #region points
        /// <summary>
        /// Control that hosts the corners, edges and label, and whose left clicks add corners.
        /// </summary>
        private Control _parent;
        /// <summary>
        /// Corners in drawing order; edges join neighbors, and with three or more the last corner
        /// joins back to the first.
        /// </summary>
        private List<CPointControl> _points;
        private List<CLineControl> _lines;
        /// <summary>
        /// True from a left press on an edge or the label until the left release, so corner moves
        /// during the group drag skip per-edge updates.
        /// </summary>
        private bool _moving;
        /// <summary>
        /// Set by OnPointsChanged and cleared only by the Points setter.
        /// </summary>
        private bool _changed;
        private Label _lblText;
        private void AddPoint(Point location)
        {
            // At the cap the location is ignored silently, yet callers still rebuild edges and
            // raise PointsChanged.
            if (_points.Count >= _LineCountMax)
            {
                return;
            }
            CPointControl ptControl;
            int insertat = 0;
            // The insertion index is one past the first checked corner, or the end of the list if
            // none is checked. Example: with corners A, B, C and B checked, the new corner goes
            // between B and C, splitting that edge.
            for (; insertat < _points.Count; insertat++)
            {
                ptControl = _points[insertat];
                if (ptControl.Checked)
                {
                    insertat++;
                    break;
                }
            }
            ptControl = new CPointControl(_parent, location);
            _points.Insert(insertat, ptControl);
            ptControl.LocationChanged += new EventHandler(rbPoint_LocationChanged);
            ptControl.MouseUp += new MouseEventHandler(rbPoint_MouseUp);
            ptControl.CheckedChanged += new EventHandler(rbPoint_CheckedChanged);
        }
        private void RemoveAllPoints()
        {
            if (_points.Count <= 0)
            {
                return;
            }
            // A copy is iterated because RemovePoint removes entries from _points.
            CPointControl[] ptControls = _points.ToArray();
            foreach (CPointControl ptControl in ptControls)
            {
                RemovePoint(ptControl);
            }
            // Rebuilding with no corners leaves no edges.
            UpdateLines();
        }
        private void RemovePoint(CPointControl control)
        {
            // Controls not in the list, including ones already removed, are ignored.
            if (!_points.Contains(control))
            {
                return;
            }
            control.LocationChanged -= new EventHandler(rbPoint_LocationChanged);
            control.MouseUp -= new MouseEventHandler(rbPoint_MouseUp);
            control.CheckedChanged -= new EventHandler(rbPoint_CheckedChanged);
            _points.Remove(control);
            // The control is only taken off the parent, and only if it is there; it is not
            // disposed here.
            if (_parent.Controls.Contains(control))
            {
                _parent.Controls.Remove(control);
            }
        }
        private void rbPoint_MouseUp(object sender, MouseEventArgs e)
        {
            // Only a right-button release on a corner deletes it; the rebuilt edges then close
            // over the gap.
            if (e.Button != MouseButtons.Right)
            {
                return;
            }
            RemovePoint((CPointControl)sender);
            UpdateLines();
            OnPointsChanged();
        }
        private void rbPoint_LocationChanged(object sender, EventArgs e)
        {
            // During a group drag line_MouseMove shifts edges and label itself, so only outside a
            // drag are the edges touching this corner redrawn and the label re-placed.
            if (!_moving)
            {
                CPointControl ptControl = (CPointControl)sender;
                foreach (CLineControl line in _lines)
                {
                    if (line.pt1.Equals(ptControl) ||
                        line.pt2.Equals(ptControl))
                    {
                        line.UpdateRegion();
                    }
                }
                UpdateTextLabel();
            }
            // Every corner move, including each one of a group drag, marks the shape changed and
            // raises PointsChanged.
            OnPointsChanged();
        }
        private void rbPoint_CheckedChanged(object sender, EventArgs e)
        {
            CPointControl ptControl = (CPointControl)sender;
            // Checking a corner selects the whole polygon; unchecking does nothing here.
            if (ptControl.Checked)
            {
                this.Activated = true;
            }
        }
        /// <summary>
        /// Discards all edges and creates new ones from the current corner order, refreshing the
        /// label in between.
        /// </summary>
        private void UpdateLines()
        {
            if (_lines.Count > 0)
            {
                CLineControl[] lineControls = _lines.ToArray();
                foreach (CLineControl line in lineControls)
                {
                    RemoveLine(line);
                }
            }
            UpdateTextLabel();
            // Fewer than two corners give no edges, two give a single segment, and three or more
            // give a closed ring. Example: corners 0 to 3 yield edges 0-1, 1-2, 2-3 and 3-0.
            if (_points.Count < 2)
            {
                return;
            }
            else if (_points.Count == 2)
            {
                AddLine(_points[0], _points[1]);
            }
            else
            {
                CPointControl pt1 = _points[0];
                for (int i = 1; i < _points.Count; i++)
                {
                    AddLine(pt1, _points[i]);
                    pt1 = _points[i];
                }
                AddLine(_points[0], pt1);
            }
        }
        private void RemoveLine(CLineControl line)
        {
            line.MouseDown -= new MouseEventHandler(line_MouseDown);
            line.MouseMove -= new MouseEventHandler(line_MouseMove);
            line.MouseUp -= new MouseEventHandler(line_MouseUp);
            // The edge leaves the parent, is disposed and dropped from the list; handlers were
            // removed first.
            _parent.Controls.Remove(line);
            line.Dispose();
            _lines.Remove(line);
        }
        private void AddLine(CPointControl pt1, CPointControl pt2)
        {
            CLineControl line = new CLineControl(pt1, pt2);
            // Corners are raised after their edge so they stay on top and can still be grabbed.
            line.BackColor = LineColor;
            _parent.Controls.Add(line);
            line.BringToFront();
            pt1.BringToFront();
            pt2.BringToFront();
            _lines.Add(line);
            line.MouseDown += new MouseEventHandler(line_MouseDown);
            line.MouseMove += new MouseEventHandler(line_MouseMove);
            line.MouseUp += new MouseEventHandler(line_MouseUp);
        }
        private void line_MouseUp(object sender, MouseEventArgs e)
        {
            if (e.Button != MouseButtons.Left)
            {
                return;
            }
            // Ends the group drag and re-places the label over the moved corners.
            _moving = false;
            UpdateTextLabel();
        }
        private void line_MouseMove(object sender, MouseEventArgs e)
        {
            if (e.Button != MouseButtons.Left)
            {
                return;
            }
            Control senderControl = (Control)sender;
            // Tag holds the press point in the sender's coordinates, and the sender moves with
            // each step, so the offset is the move since the last event. Example: pressed at
            // (5,5), the pointer at (8,6) gives offset (3,1), and after the shift the pointer is
            // at (5,5) again.
            Point oldPt = (Point)senderControl.Tag;
            Point offset = new Point(e.X - oldPt.X, e.Y - oldPt.Y);

            Rectangle rect;
            // If any corner would leave the parent's client area, the whole step is refused so the
            // shape stays intact.
            foreach (CPointControl ptControl in _points)
            {
                rect = ptControl.Bounds;
                rect.Offset(offset);
                if (!_parent.ClientRectangle.Contains(rect))
                {
                    return;
                }
            }
            Point pt;
            foreach (CPointControl ptControl in _points)
            {
                pt = ptControl.CenterLocation;
                pt.Offset(offset);
                ptControl.CenterLocation = pt;
            }
            // Edges and the label are shifted directly rather than rebuilt, which _moving makes
            // possible.
            foreach (CLineControl linecontrol in _lines)
            {
                pt = linecontrol.Location;
                pt.Offset(offset);
                linecontrol.Location = pt;
            }
            if (_lblText != null)
            {
                pt = _lblText.Location;
                pt.Offset(offset);
                _lblText.Location = pt;
            }
        }
        private void line_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button != MouseButtons.Left)
            {
                return;
            }
            Control senderControl = (Control)sender;
            // Stores the press point for line_MouseMove, starts the drag and selects the polygon.
            senderControl.Tag = e.Location;
            _moving = true;
            Activated = true;
        }
        #endregion

        #region dispose
        private bool _disposed;
        public void Dispose()
        {
            if (_disposed)
            {
                return;
            }
            // Set first so a second call returns at once.
            _disposed = true;
            GC.SuppressFinalize(this);
            // Corners go first, which also clears the edges; the label is then removed and
            // disposed, and SetParent(null) unhooks the parent's click handler.
            RemoveAllPoints();
            if (_lblText != null)
            {
                if (_lblText.Parent != null)
                {
                    _lblText.Parent.Controls.Remove(_lblText);
                }
                _lblText.Dispose();
                _lblText = null;
            }
            SetParent(null);
        }
        #endregion
    }
}
