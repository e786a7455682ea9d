/*
 * Manages a set of rectangles on one container control, letting the user draw, select, adjust and
 * remove them with the mouse and reporting changes through events. In List mode rectangles sit in
 * a compact list renumbered on removal; in Array and Oval modes the list has a fixed number of
 * slots, and drawing fills the selected empty slot. A left press with the default cursor starts a
 * rectangle in _addingRect, dragging sizes it, and release keeps it only if it reaches
 * CRect.MinimumSize. A press where hovering set another cursor adjusts the hit rectangle instead.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;

namespace libPolygon
{
    /// <summary>
    /// Hooks the container's mouse events in the constructor and unhooks them in Dispose.
    /// </summary>
    public class CRectMgr : IDisposable
    {
        #region public
        /// <summary>
        /// 容器大小发生变化事件
        /// </summary>
        public event EventHandler<RectChangedEventArgs> RectChanged;
        /// <summary>
        /// 矩形可用性变化事件
        /// </summary>
        public event EventHandler<RectChangedEventArgs> EnabledChanged;
        /// <summary>
        /// 移除一个容器事件
        /// </summary>
        public event EventHandler<RectChangedEventArgs> RectRemoved;
        /// <summary>
        /// 选择的容器发生变化事件
        /// </summary>
        public event EventHandler SelectedChanged;
        /// <summary>
        /// 用于进行矩形管理的容器
        /// </summary>
        public Control container
        {
            get { return _container; }
        }
        /// <summary>
        /// 当前模式
        /// </summary>
        public Modes Mode
        {
            get { return _mode; }
        }
        /// <summary>
        /// 矩形实体数目
        /// </summary>
        public int Count
        {
            // In Array and Oval modes this counts empty slots too, so it stays equal to max.
            get { return _rects.Count; }
        }
        /// <summary>
        /// 当前选择的矩形容器
        /// </summary>
        public CRect SelectedItem
        {
            get { return _selectedItem; }
            set
            {
                // Index is updated even when the item is already selected; a null value or one not
                // in the list leaves the old index.
                if (value != null && _rects.Contains(value))
                {
                    _selectedIndex = _rects.IndexOf(value);
                }
                if (value == null)
                {
                    if (_selectedItem == null)
                    {
                        return;
                    }
                }
                else if (value.Equals(_selectedItem))
                {
                    return;
                }
                _selectedItem = value;
                // At most one rectangle reports Selected afterwards; _selectedItem is assigned
                // before this loop, so if setting Selected re-enters through rect_SelectedChanged,
                // that call finds the value already selected and returns.
                foreach (CRect rect in _rects)
                {
                    if (rect != null)
                    {
                        rect.Selected = rect.Equals(value);
                    }
                }
                if (SelectedChanged != null)
                {
                    SelectedChanged(this, new EventArgs());
                }
            }
        }
        /// <summary>
        /// 选择的矩形容器索引
        /// </summary>
        public int SelectedIndex
        {
            get { return _selectedIndex; }
            set
            {
                // The index is stored even when out of range: a negative value clears the
                // selection, an index past the end changes nothing else, and an empty slot clears
                // the selection.
                _selectedIndex = value;
                if (_selectedIndex < 0)
                {
                    SelectedItem = null;
                    return;
                }
                if (_selectedIndex < _rects.Count)
                {
                    SelectedItem = _rects[_selectedIndex];
                }
            }
        }
        #endregion
        /// <summary>
        /// max caps the rectangles, masked and mode are passed to every new CRect, and active sets
        /// visibility and whether mouse events are handled.
        /// </summary>
        public CRectMgr(Control container, bool active, int max, bool masked, Modes mode)
        {
            _rects = new List<CRect>();
            _container = container;
            container.MouseDown += new MouseEventHandler(container_MouseDown);
            container.MouseMove += new MouseEventHandler(container_MouseMove);
            container.MouseUp += new MouseEventHandler(container_MouseUp);
            // No slots exist yet, so this only stores the flag.
            Activated = active;
            _rectMax = max;
            _masked = masked;
            _mode = mode;
            // Array and oval modes start with max null slots so indexes stay fixed for the life
            // of the manager.
            if (Modes.List != mode)
            {
                for (int i = 0; i < _rectMax; i++)
                {
                    _rects.Add(null);
                }
            }
        }
        /// <summary>
        /// 获取或设置矩形管理是否可用
        /// </summary>
        public bool Activated
        {
            get { return _monitorEvents; }
            set
            {
                // Turning this off hides every rectangle and makes all three mouse handlers return
                // at once; turning it on shows them again.
                _monitorEvents = value;
                foreach (CRect rect in _rects)
                {
                    if (rect != null)
                    {
                        rect.Visible = value;
                    }
                }
            }
        }
        #region private
        #region CRect Func
        private bool _monitorEvents;
        private List<CRect> _rects;
        private Control _container;
        private CRect _selectedItem;
        /// <summary>
        /// -1 means nothing is selected; in Array and Oval modes a selected empty slot is where the
        /// next drawn rectangle goes.
        /// </summary>
        private int _selectedIndex = -1;
        /// <summary>
        /// In List mode a new rectangle can be drawn only while this is true.
        /// </summary>
        public bool AddMode;
        private int _rectMax = 4;
        private bool _masked;
        private Modes _mode;
        /// <summary>
        /// When true, any release that was not ending a draw clears the selection.
        /// </summary>
        public bool AutoDeselect;
        /// <summary>
        /// Rectangle being drawn between press and release; null at all other times.
        /// </summary>
        private CRect _addingRect;

        /// <summary>
        /// Sets, creates or clears the rectangle at an existing index: an empty rectangle removes
        /// it and returns null, an existing one is resized, and an empty slot gets a new CRect.
        /// Indexes at or past Count return null, so this never appends.
        /// </summary>
        public CRect SetRect(int index, Rectangle rectangle)
        {
            if (_rects.Count <= index)
            {
                return null;
            }
            if (rectangle.IsEmpty)
            {
                Remove(_rects[index]);
                return null;
            }
            else
            {
                if (_rects[index] != null)
                {
                    _rects[index].Rect = rectangle;
                }
                else
                {
                    _rects[index] = new CRect(_masked, Modes.List == _mode, Modes.Oval == _mode);
                    _rects[index].SetControl(index, _container, rectangle);
                    _rects[index].Visible = Activated;
                    InitRect(_rects[index]);
                }
            }
            return _rects[index];
        }
        public CRect GetRectByIndex(int index)
        {
            if (_rects.Count <= index)
            {
                return null;
            }
            return _rects[index];
        }
        /// <summary>
        /// The array always has max entries; empty slots, and positions past Count in List mode,
        /// stay Rectangle.Empty.
        /// </summary>
        public Rectangle[] GetRectangles()
        {
            Rectangle[] rects = new Rectangle[_rectMax];
            for (int i = 0; i < _rects.Count; i++)
            {
                rects[i] = _rects[i] != null ? _rects[i].Rect : Rectangle.Empty;
            }
            return rects;
        }
        public void clear()
        {
            if (_rects.Count <= 0)
            {
                return;
            }
            // Removing from the end keeps List-mode renumbering from shifting indexes still to be
            // visited.
            for (int i = _rects.Count - 1; i >= 0; i--)
            {
                Remove(i);
            }
        }
        /// <summary>
        /// Appends a rectangle and returns its index, or -1 when full. In Array and Oval modes the
        /// list already holds max slots, so this always returns -1 there and SetRect fills slots
        /// instead.
        /// </summary>
        public int Add(Rectangle rectangle)
        {
            if (_rects.Count >= _rectMax)
            {
                return -1;
            }
            CRect rect = new CRect(_masked, Modes.List == _mode, Modes.Oval == _mode);
            int index = _rects.Count;
            rect.SetControl(index, _container, rectangle);
            rect.Visible = Activated;
            _rects.Add(rect);
            InitRect(rect);
            return index;
        }
        public bool Remove(int index)
        {
            if (index >= _rects.Count)
            {
                return false;
            }
            return Remove(_rects[index]);
        }
        public bool Remove(CRect rect)
        {
            if (rect == null)
            {
                return false;
            }
            if (!_rects.Contains(rect))
            {
                return false;
            }
            // Records the slot only when the removed rectangle is the selected one, so the code
            // below knows whether a replacement must be chosen.
            int oldSelectedIndex = -1;
            if (SelectedItem != null && SelectedItem.Equals(rect))
            {
                oldSelectedIndex = _rects.IndexOf(rect);
            }
            rect.SelectedChanged -= new EventHandler(rect_SelectedChanged);
            rect.RectChanged -= new EventHandler(rect_RectChanged);
            rect.EnabledChanged -= new EventHandler(rect_EnabledChanged);
            rect.Dispose();
            // List mode drops the entry and renumbers every remaining Index; other modes just
            // empty the slot so no other index changes.
            if (Modes.List == _mode)
            {
                _rects.Remove(rect);
                for (int i = 0; i < _rects.Count; i++)
                {
                    _rects[i].Index = i;
                }
            }
            else
            {
                _rects[_rects.IndexOf(rect)] = null;
            }
            if (RectRemoved != null)
            {
                // The event carries the Index the rectangle had, which in List mode is its old
                // position, since it was removed before renumbering.
                RectRemoved(this, new RectChangedEventArgs(rect, rect.Index));
            }
            // Removing another rectangle keeps the selection, at its index after the removal.
            if (oldSelectedIndex < 0 && SelectedItem != null)
            {
                SelectedIndex = _rects.IndexOf(SelectedItem);
                return true;
            }
            // Picks the last non-empty slot before the removed one's old index, else the first
            // after it, else -1. Example with slots A, null, B, C and selected B removed: A at 0
            // is taken and the loop stops at C. With nothing selected beforehand, oldSelectedIndex
            // is -1 and the first non-empty slot becomes selected.
            int select = -1;
            for (int i = 0; i < _rects.Count; i++)
            {
                if (_rects[i] != null)
                {
                    if (i >= oldSelectedIndex && select >= 0)
                    {
                        break;
                    }
                    else
                    {
                        select = i;
                    }
                }
            }
            SelectedIndex = select;
            return true;
        }
        private void InitRect(CRect rect)
        {
            // Index is the list position, so the rectangle must already be in _rects when this
            // runs.
            rect.Index = _rects.IndexOf(rect);
            rect.SelectedChanged += new EventHandler(rect_SelectedChanged);
            rect.RectChanged += new EventHandler(rect_RectChanged);
            rect.EnabledChanged += new EventHandler(rect_EnabledChanged);
        }
        /// <summary>
        /// Finds which rectangle the point hits and how: a later hit with resize directions
        /// replaces any earlier result, while a move hit is used only if nothing was found before
        /// it. Both outputs stay null when nothing is hit.
        /// </summary>
        private void HitTestLabel(Point pt, out CRect rect, out CAdjustInfo info)
        {
            rect = null;
            info = null;
            foreach (CRect r in _rects)
            {
                if (r == null) continue;
                CAdjustInfo hit = r.GetAdjustInfo(pt);
                if (hit.move)
                {
                    if (rect == null)
                    {
                        rect = r;
                        info = hit;
                    }
                }
                else if (hit.HasDirections)
                {
                    rect = r;
                    info = hit;
                }
            }
        }
        /// <summary>
        /// Keeps SelectedItem in step with selection changes made on the rectangles; a deselection
        /// clears SelectedItem only if it was the current one.
        /// </summary>
        private void rect_SelectedChanged(object sender, EventArgs e)
        {
            CRect rect = sender as CRect;
            if (rect.Selected)
            {
                SelectedItem = rect;
            }
            else
            {
                if (SelectedItem != null && SelectedItem.Equals(rect))
                {
                    SelectedItem = null;
                }
            }
        }
        private void rect_RectChanged(object sender, EventArgs e)
        {
            if (RectChanged != null)
            {
                CRect rect = sender as CRect;
                // Index is looked up from the list position at the time of the event.
                RectChanged(this, new RectChangedEventArgs(rect, _rects.IndexOf(rect)));
            }
        }
        private void rect_EnabledChanged(object sender, EventArgs e)
        {
            if (EnabledChanged != null)
            {
                CRect rect = sender as CRect;
                EnabledChanged(this, new RectChangedEventArgs(rect, _rects.IndexOf(rect)));
            }
        }
        #endregion
        #region mouse / key event
        #region mouse event
        /// <summary>
        /// Anchor corner where the current draw started.
        /// </summary>
        private Point _oldXY = Point.Empty;
        private void container_MouseDown(object sender, MouseEventArgs e)
        {
            if (!_monitorEvents)
            {
                return;
            }
            if (e.Button != MouseButtons.Left)
            {
                return;
            }
            // The cursor was set by the last hover hit test, so a non-default cursor means the
            // press landed on a rectangle and starts an adjustment; otherwise it may start a draw.
            if (_container.Cursor != Cursors.Default)
            {
                CRect rect;
                CAdjustInfo info;
                HitTestLabel(e.Location, out rect, out info);
                if (rect != null && info != null)
                {
                    rect.StartAdjust(e.Location, info);
                }
            }
            else
            {
                int index = -1;
                switch (_mode)
                {
                    // List mode draws only in AddMode and below the cap, at the next index; Array
                    // and Oval modes draw only into the selected slot while it is empty.
                    case Modes.List:
                        if (!AddMode)
                        {
                            return;
                        }
                        if (_rects.Count >= _rectMax)
                        {
                            return;
                        }
                        index = _rects.Count;
                        break;
                    case Modes.Array:
                    case Modes.Oval:
                        if (_selectedIndex < 0)
                        {
                            return;
                        }
                        if (_rects[_selectedIndex] != null)
                        {
                            return;
                        }
                        index = _selectedIndex;
                        break;
                    default:
                        return;
                }
                _oldXY = e.Location;
                _addingRect = new CRect(_masked, Modes.List == _mode, Modes.Oval == _mode);
                _addingRect.Index = index;
                _addingRect.Visible = true;
                // The rectangle starts as a zero-size box at the press point; in Array and Oval
                // modes it takes its slot at once, while in List mode it joins the list only on
                // release.
                _addingRect.SetControl(index, _container, new Rectangle(_oldXY.X, _oldXY.Y, 0, 0));
                _addingRect.Selected = true;
                if (Modes.List != _mode)
                {
                    _rects[_selectedIndex] = _addingRect;
                }
                SelectedItem = _addingRect;
            }
        }
        private void container_MouseMove(object sender, MouseEventArgs e)
        {
            if (!_monitorEvents)
            {
                return;
            }
            switch (e.Button)
            {
                case MouseButtons.Left:
                    #region
                    #region add
                    // With the default cursor a drag only sizes a rectangle being drawn; with
                    // another cursor it goes to the selected rectangle's Adjust below.
                    if (_container.Cursor == Cursors.Default)
                    {
                        if (_addingRect == null)
                        {
                            break;
                        }
                        switch (_mode)
                        {
                            case Modes.List:
                                if (!AddMode)
                                {
                                    return;
                                }
                                break;
                            case Modes.Array:
                            case Modes.Oval:
                                if (_selectedIndex < 0)
                                {
                                    return;
                                }
                                break;
                            default:
                                return;
                        }
                    }
                    #endregion
                    if (SelectedItem == null)
                    {
                        break;
                    }
                    if (SelectedItem.Equals(_addingRect))
                    {
                        // The pointer is clamped to the client area and the box spans from the
                        // anchor to it in either direction. Example: anchor (50,40) and pointer
                        // (20,70) give x 20, y 40, width 30, height 30.
                        int tmpX = e.X;
                        int tmpY = e.Y;
                        if (tmpX < 0)
                        {
                            tmpX = 0;
                        }
                        if (tmpY < 0)
                        {
                            tmpY = 0;
                        }
                        if (tmpX > _container.ClientSize.Width)
                        {
                            tmpX = _container.ClientSize.Width;
                        }
                        if (tmpY > _container.ClientSize.Height)
                        {
                            tmpY = _container.ClientSize.Height;
                        }
                        int width = Math.Abs(tmpX - _oldXY.X);
                        int height = Math.Abs(tmpY - _oldXY.Y);
                        // A move along one axis only keeps the previous size.
                        if (width > 0 && height > 0)
                        {
                            int x = _oldXY.X;
                            int y = _oldXY.Y;
                            if (tmpX < _oldXY.X)
                            {
                                x = tmpX;
                            }
                            if (tmpY < _oldXY.Y)
                            {
                                y = tmpY;
                            }
                            _addingRect.Rect = new Rectangle(x, y, width, height);
                            // Repaints the container at once so the box follows the pointer.
                            _container.Update();
                        }
                    }
                    else
                    {
                        // A selected rectangle other than the one being drawn receives the pointer
                        // position through Adjust.
                        SelectedItem.Adjust(e.Location);
                    }
                    #endregion
                    break;
                case MouseButtons.None:
                    CRect rect;
                    CAdjustInfo info;
                    // Hovering with no button only updates the cursor from the hit test, which
                    // decides what the next press does.
                    HitTestLabel(e.Location, out rect, out info);
                    _container.Cursor = CRect.GetCursor(info);
                    break;
            }
        }
        private void container_MouseUp(object sender, MouseEventArgs e)
        {
            if (!_monitorEvents)
            {
                return;
            }

            // A release that was not ending a draw only clears the selection, and only when
            // AutoDeselect is set.
            if (_addingRect == null)
            {
                if (AutoDeselect)
                {
                    SelectedItem = null;
                }
                return;
            }
            // The box is kept only if both sides reach CRect.MinimumSize; otherwise its slot is
            // emptied, it is disposed and the selection cleared.
            if (_addingRect.Rect.Width >= CRect.MinimumSize.Width &&
                _addingRect.Rect.Height >= CRect.MinimumSize.Height)
            {
                #region add new rect
                if (Modes.List == _mode)
                {
                    _rects.Add(_addingRect);
                }
                // InitRect runs after the List-mode append so Index matches the list position;
                // RectChanged is raised here because the rectangle's own events were not hooked
                // while drawing.
                InitRect(_addingRect);
                SelectedItem = _addingRect;
                if (RectChanged != null)
                {
                    RectChanged(this, new RectChangedEventArgs(_addingRect, _rects.IndexOf(_addingRect)));
                }
                #endregion
            }
            else
            {
                if (Modes.List != _mode)
                {
                    _rects[_rects.IndexOf(_addingRect)] = null;
                }
                _addingRect.Dispose();
                SelectedItem = null;
            }
            // Cleared in both cases so the next press starts fresh.
            _addingRect = null;
        }
        #endregion
        #endregion
        #endregion
        public enum Modes { List, Array, Oval }; //链表模式 列表模式 (Oval: array mode drawn as ovals)
        #region IDisposable 成员
        private bool _disposed;
        public void Dispose()
        {
            if (_disposed)
            {
                return;
            }
            _disposed = true;
            // Every rectangle is removed and disposed through Remove before the container's
            // handlers are unhooked.
            clear();
            _container.MouseDown -= new MouseEventHandler(container_MouseDown);
            _container.MouseMove -= new MouseEventHandler(container_MouseMove);
            _container.MouseUp -= new MouseEventHandler(container_MouseUp);
            GC.SuppressFinalize(this);
        }
        #endregion

        #region event args
        /// <summary>
        /// Carries the affected rectangle and its list position; Index is -1 when the rectangle was
        /// not found in the list at the time of the event.
        /// </summary>
        public class RectChangedEventArgs : EventArgs
        {
            public CRect Rect;
            public int Index = -1;

            internal RectChangedEventArgs(CRect rect, int index)
            {
                Rect = rect;
                Index = index;
            }
        }
        #endregion
    }
}
