/*
 * Creates a fixed number of polygons up front, gives each the same parent control, and relays
 * their events. When a polygon reports becoming activated, every other polygon is deactivated and
 * ActivatedPolygonChanged fires; point changes are re-raised with the polygon's array index. After
 * Dispose the array is null, and the query members then report false, null or -1.
 */
using System;
using System.Windows.Forms;

namespace libPolygon
{
    public class CPolygonMgr: IDisposable
    {
        public class CPolygonChangedEventArgs : EventArgs
        {
            /// <summary>
            /// Position of the polygon in the manager's array, or -1 if IndexOf does not find it.
            /// </summary>
            public int Index;
            public CPolygon Polygon;
            internal CPolygonChangedEventArgs(int index, CPolygon polygon)
            {
                Index = index;
                Polygon = polygon;
            }
        }
        public event EventHandler<CPolygonChangedEventArgs> PointsChanged;
        public event EventHandler ActivatedPolygonChanged;

        /// <summary>
        /// Length equals _areaCountMax; Dispose sets it to null.
        /// </summary>
        private CPolygon[] _polygons;
        private Control _parent;
        private int _areaCountMax;

        public Control Parent
        {
            get
            {
                return _parent;
            }
            set
            {
                _parent = value;
                // Each polygon receives the new parent, null included.
                for (int i = 0; i < _areaCountMax; i++)
                {
                    _polygons[i].SetParent(value);
                }
            }
        }
        public int AreaCountMax
        {
            get
            {
                return _areaCountMax;
            }
        }

        public CPolygon ActivatedPolygon
        {
            get
            {
                // With no activated polygon the index is -1 and GetPolygon returns null.
                return GetPolygon(ActivateIndex);
            }
        }
        public bool Changed
        {
            get
            {
                if (_polygons == null) return false;
                foreach (var p in _polygons)
                {
                    if (p.Changed) return true;
                }
                return false;
            }
        }
        public CPolygon GetPolygon(int index)
        {
            // Negative, out-of-range or after-dispose lookups return null instead of throwing.
            if (index < 0) return null;
            if (_polygons == null) return null;
            if (index >= _polygons.Length) return null;
            return _polygons[index];
        }
        public int ActivateIndex
        {
            get
            {
                if (_polygons == null) return -1;
                for (int i = 0; i < _polygons.Length; i++)
                {
                    // If several are activated, the lowest index wins.
                    if (_polygons[i].Activated) return i;
                }
                return -1;
            }
            set
            {
                if (_polygons == null) return;
                // Indexes past the end are ignored; any negative value deactivates all polygons.
                if (value >= _polygons.Length) { 
                    return;
                }
                if (value < 0)
                {
                    foreach (var p in _polygons)
                    {
                        // Deactivation alone never raises ActivatedPolygonChanged, because the
                        // handler returns early for polygons that are not activated.
                        p.Activated = false;
                    }
                    return;
                }
                // Only the chosen polygon is set here; the others are cleared by
                // CPolygonMgr_ActivatedChanged when this polygon raises ActivatedChanged.
                _polygons[value].Activated = true;
            }
        }

        #region  ..............................................................................  构造函数
        public CPolygonMgr(int areaCountMax, Control parent)
        {
            _areaCountMax = areaCountMax;
            InitPolygons();
            // Parent is set after InitPolygons because its setter walks the array.
            Parent = parent;
        }
        /// <summary>
        /// This constructor leaves Parent null until it is assigned.
        /// </summary>
        public CPolygonMgr(int areaCountMax)
        {
            _areaCountMax = areaCountMax;
            InitPolygons();
        }
        private void InitPolygons()
        {
            _polygons = new CPolygon[_areaCountMax];
            for (int i = 0; i < _areaCountMax; i++)
            {
                _polygons[i] = new CPolygon();
                // Every polygon starts inactive; this runs before the handlers are attached, so it
                // raises nothing through the manager.
                _polygons[i].Activated = false;
                _polygons[i].ActivatedChanged += new EventHandler(CPolygonMgr_ActivatedChanged);
                _polygons[i].PointsChanged += new EventHandler(CPolygonMgr_PointsChanged);
            }
        }

        void CPolygonMgr_PointsChanged(object sender, EventArgs e)
        {
            if (PointsChanged != null)
            {
                var polygon = (CPolygon)sender;
                PointsChanged(this, new CPolygonChangedEventArgs(Array.IndexOf<CPolygon>(_polygons, polygon), polygon));
            }
        }

        void CPolygonMgr_ActivatedChanged(object sender, EventArgs e)
        {
            var p = (CPolygon)sender;
            if (!p.Activated) return;
            foreach (var x in _polygons)
            {
                // Clearing the others may raise their ActivatedChanged, but those calls stop at
                // the Activated check above.
                if (!x.Equals(p)) x.Activated = false;
            }
            if (ActivatedPolygonChanged != null) ActivatedPolygonChanged(this, new EventArgs());
        }

        #region IDisposable 成员
        private bool _disposed = false;
        public void Dispose()
        {
            // Repeated calls do nothing.
            if (_disposed) return;
            _disposed = true;
            GC.SuppressFinalize(this);
            for (int i = 0; i < _areaCountMax; i++)
            {
                // A new delegate for the same method and target matches the attached one, so this
                // removes the subscription.
                _polygons[i].ActivatedChanged -= new EventHandler(CPolygonMgr_ActivatedChanged);
                _polygons[i].PointsChanged -= new EventHandler(CPolygonMgr_PointsChanged);
                _polygons[i].Dispose();
                _polygons[i] = null;
            }
            Array.Clear(_polygons, 0, _polygons.Length);
            _polygons = null;
        }

        #endregion
        #endregion
    }
}
