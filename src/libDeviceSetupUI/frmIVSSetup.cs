/*
 * Runs a dialog for editing video-analytics settings for one camera. Each detection type in the
 * definition map gets a CIVSInfo entry. The entry holds a cloned CIVSSettings, a radio button and
 * hidden tab page, and polygon or rectangle managers drawn over the picView preview; LPR has a
 * separate entry drawn over picView1. The host builds the form from the definitions, clones
 * settings and current detections into it, and after showing it reads IVSSettings,
 * SettingsChanged, CurrentDetections and CurDetectionsChanged. Checking a radio button switches
 * the tab, which rebuilds the managers, refills the region list and loads the selected region into
 * the page controls. User edits reach the settings through Scroll, CheckedChanged, TextChanged and
 * manager events, each setting the entry's changed flag.
 */
using System;
using System.Drawing;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using libTools;
using libPolygon;
using System.Drawing.Drawing2D;
using libIVSDataStruct;

namespace libDeviceSetupUI
{
	/// <summary>
	/// The designer fields are built by InitializeComponent, while the editing state lives in
	/// _IVSInfo, _LPR_IVS_Info and _curDetections. The constructor fills all of these before the
	/// form is shown, and OnLoad then attaches the shape managers to the previews.
	/// </summary>
	public class frmIVSSetup : System.Windows.Forms.Form
	{
        /// <summary>
        /// Per-detection state: its radio button and tab page (both null for types without a page),
        /// the editable settings, and the shape managers drawn over a preview. Region points are
        /// stored in a 320x240 reference frame and scaled to and from the picture box on every
        /// sync.
        /// </summary>
        private class CIVSInfo
        {
            /// <summary>
            /// Fixed at construction. CheckPolygon and CheckActivatePolygon switch on this value to
            /// decide between rectangle and polygon editing.
            /// </summary>
            internal IVSTypes IVSType
            {
                get { return _IVSType; }
            }

            /// <summary>
            /// Null for the LPR and camera tampering entries. For the others,
            /// rbMainItems_CheckChanged compares this button with the sender to find the page to
            /// show.
            /// </summary>
            internal RadioButton button
            {
                get { return _button; }
            }

            /// <summary>
            /// rbMainItems_CheckChanged assigns this to tabMainItems.SelectedTab, and _pageMap maps
            /// the same page back to the type.
            /// </summary>
            internal TabPage page
            {
                get { return _page; }
            }

            /// <summary>
            /// Every edit handler sets this, and only assigning ivsSet clears it. The host reads it
            /// through SettingsChanged to decide whether the entry needs saving.
            /// </summary>
            internal bool changed
            {
                get { return _changed; }
                set { _changed = value; }
            }

            /// <summary>
            /// Region limit from the definition. Zero or less means no manager is created, and
            /// CheckMaxROICount hides the region list.
            /// </summary>
            internal int ROIMax
            {
                get { return _def.max_ROI_Count; }
            }

            /// <summary>
            /// CreatePolygonMgr copies this into each polygon's LineCountMax before any stored
            /// points are loaded.
            /// </summary>
            internal int PointMax
            {
                get { return _def.max_Point_Count; }
            }

            /// <summary>
            /// Only UpdateRegionName uses this to pick a manager; the form itself picks polygons or
            /// rectangles by IVSType in CheckPolygon.
            /// </summary>
            internal bool isPolygon
            {
                get { return _def.isPolygon; }
            }

            /// <summary>
            /// Null until CreatePolygonMgr runs and again after ReleasePolygonMgr, so every user of
            /// it checks for null first.
            /// </summary>
            internal CPolygonMgr mgr
            {
                get { return _mgr; }
            }

            /// <summary>
            /// Null until CreateRectMgr runs and again after ReleaseRectMgr; only the rectangle
            /// types ever create it.
            /// </summary>
            internal CRectMgr rectMgr
            {
                get { return _rectMgr; }
            }

            /// <summary>
            /// Toggling redraws both managers so captions appear or clear immediately.
            /// </summary>
            public bool showName
            {
                get { return _showName; }
                set
                {
                    // Stored before the redraws because both update methods read _showName to
                    // choose between the display text and an empty caption.
                    _showName = value;
                    UpdatePolygonMgr();
                    UpdateRectMgr();
                }
            }

            /// <summary>
            /// Replacing the settings counts as a fresh load. The changed flag is cleared and any
            /// live managers are redrawn from the new regions.
            /// </summary>
            internal CIVSSettings ivsSet
            {
                get { return _ivsSet; }
                set
                {
                    // The field is written before the redraws because UpdatePolygonMgr and
                    // UpdateRectMgr read the regions from _ivsSet.
                    _ivsSet = value;
                    _changed = false;
                    UpdatePolygonMgr();
                    UpdateRectMgr();
                }
            }

            /// <summary>
            /// Falls back to the 1-based index when no settings are loaded; for example, region 0
            /// shows as "1".
            /// </summary>
            internal string GetRegionDisplayText(int regionIndex)
            {
                if (ivsSet != null)
                {
                    return ivsSet.GetRegionNameDisplayText(regionIndex);
                }
                else
                {
                    // With regionIndex 2 and no settings, this returns "3".
                    return (regionIndex + 1).ToString();
                }
            }

            /// <summary>
            /// Assigning through the ivsSet property also resets changed, so a new entry starts
            /// unchanged.
            /// </summary>
            internal CIVSInfo(IVSTypes ivsType, RadioButton rb, TabPage tabPage, CIVSDefinations def)
            {
                _IVSType = ivsType;
                _button = rb;
                _page = tabPage;
                // _def is set before the settings are built, because the CIVSSettings constructor
                // receives it and ROIMax and PointMax read it later.
                _def = def;
                ivsSet = new CIVSSettings(ivsType, _def);
            }

            /*******
            * private variables
            *******/

            private readonly static Size ReferenceSize = new Size(320, 240);

            IVSTypes _IVSType;
            RadioButton _button;
            TabPage _page;
            bool _changed = false;

            CPolygonMgr _mgr;
            CRectMgr _rectMgr;

            CIVSDefinations _def;

            /// <summary>
            /// Holds the form's activation handler so ReleasePolygonMgr can detach the same method;
            /// it stays null when CreatePolygonMgr is given none.
            /// </summary>
            EventHandler _mgr_ActivateChanged;
            /// <summary>
            /// Holds the form's selection handler so ReleaseRectMgr can detach it. It is set only
            /// inside CreateRectMgr.
            /// </summary>
            EventHandler _rectMgr_SelectedChanged;

            /// <summary>
            /// Exists only while a region manager exists and calibrate_rect is non-empty, and only
            /// ReleaseCalibrateMgr clears it.
            /// </summary>
            CRectMgr _calibrateRectMgr;
            /// <summary>
            /// Remembered when the calibration oval is selected, so deselecting the oval can
            /// reactivate the same polygon.
            /// </summary>
            CPolygon _lastActivatedPolygon;
            /// <summary>
            /// Remembered together with the polygon, so the same rect can be reselected when the
            /// oval loses selection.
            /// </summary>
            CRect _lastSelectedRect;

            /// <summary>
            /// False by default, so captions stay empty until UpdateShowIndexMode sets this for the
            /// current and LPR entries.
            /// </summary>
            private bool _showName = false;
            private CIVSSettings _ivsSet;

            /// <summary>
            /// The calibration oval exists only when the settings carry a non-empty calibrate_rect,
            /// stored in reference coordinates like the regions. It is created after the region
            /// manager so its selection handler can pass selection back and forth.
            /// </summary>
            private void CreateCalibrateMgr(Control parent)
            {
                if (ivsSet.calibrate_rect.IsEmpty)
                {
                    return;
                }
                // Holds a single oval, which is why RectChanged accepts only index 0.
                _calibrateRectMgr = new CRectMgr(parent, true, 1, false, CRectMgr.Modes.Oval);
                _calibrateRectMgr.AutoDeselect = true;
                _calibrateRectMgr.SelectedChanged += new EventHandler(_calibrateRectMgr_SelectedChanged);
                _calibrateRectMgr.RectChanged += new EventHandler<CRectMgr.RectChangedEventArgs>(_calibrateRectMgr_RectChanged);
                // The stored oval is scaled to the parent's client size. On a 480x360 box a stored
                // (40, 40, 80, 60) is drawn as (60, 60, 120, 90).
                CRect rect = _calibrateRectMgr.SetRect(0, rect_to_view(ivsSet.calibrate_rect, parent.ClientSize));
                // The settings decide whether the user may resize the oval; it is always enabled.
                rect.Sizeable = ivsSet.isCalibrateRectSizeEditable;
                rect.Enabled = true;
            }

            private void _calibrateRectMgr_RectChanged(object sender, CRectMgr.RectChangedEventArgs e)
            {
                if (e.Index != 0)
                {
                    return;
                }
                // Scaled back to reference coordinates. On a 480x360 view, a dragged (60, 60, 120,
                // 90) is stored as (40, 40, 80, 60).
                _ivsSet.calibrate_rect = rect_from_view(e.Rect.Rect, _calibrateRectMgr.container.ClientSize);
                // Any move or resize of the oval counts as an edit to these settings.
                _changed = true;
            }

            /// <summary>
            /// Keeps one selection across the calibration oval and the regions. Selecting the oval
            /// remembers and clears the active polygon or selected rect; deselecting it restores
            /// them.
            /// </summary>
            private void _calibrateRectMgr_SelectedChanged(object sender, EventArgs e)
            {
                // A non-null SelectedItem means the oval has just become selected; null means it
                // has just been deselected.
                if (_calibrateRectMgr.SelectedItem != null)
                {
                    if (_mgr != null)
                    {
                        // The polygon is remembered before it is deactivated, so the other branch
                        // can reactivate the same object.
                        _lastActivatedPolygon = _mgr.ActivatedPolygon;
                        if (_lastActivatedPolygon != null)
                        {
                            _lastActivatedPolygon.Activated = false;
                        }
                    }
                    if (_rectMgr != null)
                    {
                        _lastSelectedRect = _rectMgr.SelectedItem;
                        _rectMgr.SelectedItem = null;
                    }
                }
                else
                {
                    // Restores from the saved fields. A null saved rect assigns null, which is the
                    // same call the selecting branch uses to clear the selection.
                    if (_lastActivatedPolygon != null)
                    {
                        _lastActivatedPolygon.Activated = true;
                    }
                    if (_rectMgr != null)
                    {
                        _rectMgr.SelectedItem = _lastSelectedRect;
                    }
                }
            }

            /// <summary>
            /// Handlers are detached with fresh delegates. This works because delegate equality
            /// compares target and method.
            /// </summary>
            private void ReleaseCalibrateMgr()
            {
                if (_calibrateRectMgr == null)
                {
                    return;
                }
                _calibrateRectMgr.SelectedChanged -= new EventHandler(_calibrateRectMgr_SelectedChanged);
                _calibrateRectMgr.RectChanged -= new EventHandler<CRectMgr.RectChangedEventArgs>(_calibrateRectMgr_RectChanged);

                // Handlers are removed first, then the manager is disposed and the field cleared
                // so a later CreateCalibrateMgr starts fresh.
                _calibrateRectMgr.Dispose();
                _calibrateRectMgr = null;
            }

            /// <summary>
            /// Used only for rectangle-style detections. Returns null when the definition allows no
            /// regions. The list-sync handler is kept in a field so ReleaseRectMgr can detach it.
            /// </summary>
            internal CRectMgr CreateRectMgr(Control parent, EventHandler mgr_SelectedChanged)
            {
                if (ROIMax <= 0)
                {
                    return null;
                }
                // ROIMax is passed as the slot limit, and the picture box becomes the container
                // whose client size drives all scaling.
                _rectMgr = new CRectMgr(parent, true, ROIMax, false, CRectMgr.Modes.Oval);
                // The assignment inside the constructor call stores the form's handler in the
                // field and subscribes it in one step.
                _rectMgr.SelectedChanged += new EventHandler(_rectMgr_SelectedChanged = mgr_SelectedChanged);
                _rectMgr.RectChanged += new EventHandler<CRectMgr.RectChangedEventArgs>(_rectMgr_RectChanged);
                _rectMgr.RectRemoved += new EventHandler<CRectMgr.RectChangedEventArgs>(_rectMgr_RectRemoved);
                _rectMgr.EnabledChanged += new EventHandler<CRectMgr.RectChangedEventArgs>(_rectMgr_EnabledChanged);
                // Loads the stored regions into the new slots at once, so the preview shows them
                // as soon as the manager exists.
                UpdateRectMgr();
                // Selecting a region rect deselects the calibration oval; this is the counterpart
                // of _calibrateRectMgr_SelectedChanged.
                _rectMgr.SelectedChanged += delegate(object sender, EventArgs args)
                {
                    if (_calibrateRectMgr == null)
                    {
                        return;
                    }
                    if (_rectMgr.SelectedItem == null)
                    {
                        return;
                    }
                    _calibrateRectMgr.SelectedItem = null;
                };
                // Created last so the calibration handlers find _rectMgr already set.
                CreateCalibrateMgr(parent);
                return _rectMgr;
            }

            /// <summary>
            /// The calibration oval is torn down here and nowhere else, so it goes together with
            /// the rect manager. CheckPolygon calls this for every entry, polygon types included.
            /// </summary>
            internal void ReleaseRectMgr()
            {
                ReleaseCalibrateMgr();
                if (_rectMgr == null)
                {
                    return;
                }
                _rectMgr.RectChanged -= new EventHandler<CRectMgr.RectChangedEventArgs>(_rectMgr_RectChanged);
                _rectMgr.RectRemoved -= new EventHandler<CRectMgr.RectChangedEventArgs>(_rectMgr_RectRemoved);
                _rectMgr.EnabledChanged -= new EventHandler<CRectMgr.RectChangedEventArgs>(_rectMgr_EnabledChanged);
                if (_rectMgr_SelectedChanged != null)
                {
                    _rectMgr.SelectedChanged -= new EventHandler(_rectMgr_SelectedChanged);
                }

                // Clearing the field turns UpdateRectMgr and UpdateRegionName into no-ops until
                // the next CreateRectMgr.
                _rectMgr.Dispose();
                _rectMgr = null;
            }

            /// <summary>
            /// Refreshes one shape's caption after a rename. Does nothing while names are hidden,
            /// or when the manager or the shape for that index is absent.
            /// </summary>
            internal void UpdateRegionName(int regionIndex)
            {
                if (!_showName)
                {
                    return;
                }
                if (isPolygon)
                {
                    if (_mgr == null)
                    {
                        return;
                    }
                    var p = _mgr.GetPolygon(regionIndex);
                    if (p == null)
                    {
                        return;
                    }
                    // Uses the same display text that GetRegionDisplayText puts into the region
                    // list box.
                    p.name = ivsSet.GetRegionNameDisplayText(regionIndex);
                }
                else
                {
                    if (_rectMgr == null)
                    {
                        return;
                    }
                    var r = _rectMgr.GetRectByIndex(regionIndex);
                    if (r == null)
                    {
                        return;
                    }
                    r.Name = ivsSet.GetRegionNameDisplayText(regionIndex);
                }
            }

            /// <summary>
            /// Indices outside 0..ROIMax-1 are ignored. The point list is cleared in place rather
            /// than replaced.
            /// </summary>
            private void _rectMgr_RectRemoved(object sender, CRectMgr.RectChangedEventArgs e)
            {
                if (e.Index < 0)
                {
                    return;
                }
                if (e.Index >= ROIMax)
                {
                    return;
                }

                // Only the points are cleared; the region's enabled flag and other fields keep
                // their values.
                _ivsSet.Regions[e.Index].Points.Clear();
            }

            /// <summary>
            /// A rect is stored as its four corners starting at the top-left, converted to
            /// reference coordinates. An empty rect leaves the region with no points. Any change
            /// marks the settings changed and refreshes the caption.
            /// </summary>
            private void _rectMgr_RectChanged(object sender, CRectMgr.RectChangedEventArgs e)
            {
                if (e.Index < 0)
                {
                    return;
                }
                if (e.Index >= ROIMax)
                {
                    return;
                }

                // Cleared first so a rect leaves either exactly four corner points or none at all.
                _ivsSet.Regions[e.Index].Points.Clear();
                if (!e.Rect.Rect.IsEmpty)
                {
                    // The corners come out in view coordinates and are scaled down. On a 480x360
                    // view, a top-left corner at (60, 60) is stored as (40, 40).
                    _ivsSet.Regions[e.Index].Points.AddRange(pts_from_view(new List<Point>(
                        libTools.CDrawing.RectangleToPoints(e.Rect.Rect, libTools.CDrawing.RectToPointsModes.LeftTop)), _rectMgr.container.ClientSize));
                }
                // The caption follows showName here in the same way it does in UpdateRectMgr.
                e.Rect.Name = (_showName) ? ivsSet.GetRegionNameDisplayText(e.Index) : string.Empty;
                _changed = true;
            }

            /// <summary>
            /// Only a real change of the enabled state marks the settings changed.
            /// </summary>
            private void _rectMgr_EnabledChanged(object sender, CRectMgr.RectChangedEventArgs e)
            {
                if (e.Index < 0)
                {
                    return;
                }
                if (e.Index >= ROIMax)
                {
                    return;
                }

                if (e.Rect.Enabled == _ivsSet.Regions[e.Index].enabled)
                {
                    return;
                }
                _ivsSet.Regions[e.Index].enabled = e.Rect.Enabled;
                _changed = true;
            }

            /// <summary>
            /// Rebuilds every rect slot from the settings. A region needs at least four points to
            /// produce a rectangle; fewer points show as empty. Slots past the last region are
            /// removed.
            /// </summary>
            private void UpdateRectMgr()
            {
                if (_rectMgr == null)
                {
                    return;
                }
                // The loop runs over the manager's slots, not the regions, so stored regions
                // beyond Count are not shown.
                for (int i = 0; i < _rectMgr.Count; i++)
                {
                    if (i < _ivsSet.Regions.Count)
                    {
                        Rectangle rect = Rectangle.Empty;
                        if (_ivsSet.Regions[i].Points != null && _ivsSet.Regions[i].Points.Count >= 4)
                        {
                            // The points are scaled to the view first, so the resulting rectangle
                            // is already in picture-box coordinates.
                            rect = libTools.CDrawing.PointsToRectangle(pts_to_view(
                            _ivsSet.Regions[i].Points, _rectMgr.container.ClientSize).ToArray());
                        }
                        // SetRect may return null, and then that slot's enabled flag and caption
                        // are left alone.
                        CRect r = _rectMgr.SetRect(i, rect);
                        if (r == null)
                        {
                            continue;
                        }

                        r.Enabled = _ivsSet.Regions[i].enabled;
                        r.Name = _showName ? _ivsSet.GetRegionNameDisplayText(i) : string.Empty;
                    }
                    else
                    {
                        _rectMgr.Remove(i);
                    }
                }
            }

            /// <summary>
            /// Polygon counterpart of CreateRectMgr; returns null when no regions are allowed.
            /// </summary>
            internal CPolygonMgr CreatePolygonMgr(Control parent, EventHandler mgr_ActivateChanged)
            {
                if (ROIMax <= 0)
                {
                    return null;
                }
                // ROIMax is the polygon limit; the loop below uses the manager's AreaCountMax as
                // its bound.
                _mgr = new CPolygonMgr(ROIMax, parent);
                // Point edits come back through mgr_PointsChanged. This subscription belongs to
                // the entry itself, and ReleasePolygonMgr detaches it.
                _mgr.PointsChanged += new EventHandler<CPolygonMgr.CPolygonChangedEventArgs>(
                    mgr_PointsChanged);
                // A null handler is allowed: nothing is stored, and ReleasePolygonMgr then skips
                // that detach.
                if (mgr_ActivateChanged != null)
                {
                    _mgr.ActivatedPolygonChanged += new EventHandler(_mgr_ActivateChanged = mgr_ActivateChanged);
                }
                // The per-polygon point limit is set before UpdatePolygonMgr loads the stored
                // points into the polygons.
                for (int i = 0; i < _mgr.AreaCountMax; i++)
                {
                    _mgr.GetPolygon(i).LineCountMax = PointMax;
                }

                UpdatePolygonMgr();
                // Activating a polygon deselects the calibration oval.
                _mgr.ActivatedPolygonChanged += delegate(object sender, EventArgs args)
                {
                    if (_calibrateRectMgr == null)
                    {
                        return;
                    }
                    if (_mgr.ActivatedPolygon == null)
                    {
                        return;
                    }
                    _calibrateRectMgr.SelectedItem = null;
                };

                // The calibration oval is created last, as in CreateRectMgr, so its handlers find
                // the region manager already set.
                CreateCalibrateMgr(parent);

                return _mgr;
            }

            internal void ReleasePolygonMgr()
            {
                // Returns early when no manager exists, which lets CheckPolygon call this for
                // every entry.
                if (_mgr == null)
                {
                    return;
                }
                // Detached before disposal so the settings stop receiving point edits from this
                // manager.
                _mgr.PointsChanged -= new EventHandler<CPolygonMgr.CPolygonChangedEventArgs>(
                    mgr_PointsChanged);
                if (_mgr_ActivateChanged != null)
                {
                    _mgr.ActivatedPolygonChanged -= new EventHandler(_mgr_ActivateChanged);
                }

                _mgr.Dispose();
                _mgr = null;
            }

            /// <summary>
            /// Called after edits made outside the managers, such as clearing points or toggling
            /// enabled, so the drawn shapes match the settings. Each half returns early when its
            /// manager is absent.
            /// </summary>
            internal void UpdateMgr()
            {
                UpdatePolygonMgr();
                UpdateRectMgr();
            }

            /// <summary>
            /// Slots past the last stored region get null points, so no stale shape is drawn.
            /// </summary>
            private void UpdatePolygonMgr()
            {
                if (_mgr == null)
                {
                    return;
                }
                // The slot count comes from the manager, so regions beyond AreaCountMax are not
                // drawn.
                for (int i = 0; i < _mgr.AreaCountMax; i++)
                {
                    if (i < _ivsSet.Regions.Count)
                    {
                        // Each stored point is scaled to the picture box. On 480x360, (20, 200)
                        // becomes (30, 300).
                        _mgr.GetPolygon(i).Points = pts_to_view(
                            _ivsSet.Regions[i].Points, _mgr.Parent.ClientSize).ToArray();
                        _mgr.GetPolygon(i).Enabled = _ivsSet.Regions[i].enabled;
                    	_mgr.GetPolygon(i).name = _showName ? _ivsSet.GetRegionNameDisplayText(i) : string.Empty;
                    }
                    else
                    {
                        _mgr.GetPolygon(i).Points = null;
                    }
                }
            }

            /// <summary>
            /// A polygon with null points empties the stored list; otherwise the list is replaced
            /// by a scaled copy. Either change marks the settings changed.
            /// </summary>
            internal void mgr_PointsChanged(object sender, CPolygonMgr.CPolygonChangedEventArgs e)
            {
                if (e.Polygon.Points == null)
                {
                    // Cleared in place, so the region object and its other fields stay as they
                    // are.
                    _ivsSet.Regions[e.Index].Points.Clear();
                }
                else
                {
                    // A new scaled list replaces the stored one; _mgr.Parent is the picture box
                    // that was passed to CreatePolygonMgr.
                    _ivsSet.Regions[e.Index].Points = pts_from_view(
                        new List<Point>(e.Polygon.Points), _mgr.Parent.ClientSize);
                }
                _changed = true;
            }

            /// <summary>
            /// Scale from the 320x240 reference frame to the view. For a 480x360 picture box this
            /// is (1.5, 1.5), so a stored point (100, 80) is drawn at (150, 120).
            /// </summary>
            private PointF ratio_to_view(Size viewSize)
            {
                return new PointF(
                    (float)viewSize.Width / (float)ReferenceSize.Width,
                    (float)viewSize.Height / (float)ReferenceSize.Height);
            }

            /// <summary>
            /// Inverse scale for storing view coordinates; at 480x360 it is about (0.667, 0.667). A
            /// zero-sized view gives an infinite ratio, so this needs a control that has been laid
            /// out.
            /// </summary>
            private PointF ratio_from_view(Size viewSize)
            {
                return new PointF(
                    (float)ReferenceSize.Width / (float)viewSize.Width,
                    (float)ReferenceSize.Height / (float)viewSize.Height);
            }

            /// <summary>
            /// Each coordinate is truncated toward zero, so a round trip can lose up to a pixel.
            /// View (151, 121) is stored as (100, 80) and redrawn at (150, 120).
            /// </summary>
            private List<Point> trans_pts(List<Point> pts, PointF ratio)
            {
                // A new list is built every time, so the list passed in is never modified.
                List<Point> ret = new List<Point>();
                foreach (Point pt in pts)
                {
                    ret.Add(new Point((int)(pt.X * ratio.X), (int)(pt.Y * ratio.Y)));
                }
                return ret;
            }

            private List<Point> pts_from_view(List<Point> pts, Size viewSize)
            {
                // View to reference; used whenever user-drawn points are written into the
                // settings.
                return trans_pts(pts, ratio_from_view(viewSize));
            }

            private List<Point> pts_to_view(List<Point> pts, Size viewSize)
            {
                // Reference to view; used whenever stored points are drawn.
                return trans_pts(pts, ratio_to_view(viewSize));
            }

            /// <summary>
            /// Position and size are scaled and truncated independently. A stored (30, 60, 90, 120)
            /// becomes (45, 90, 135, 180) on a 480x360 view.
            /// </summary>
            private Rectangle trans_rect(Rectangle rect, PointF ratio)
            {
                return new Rectangle(
                    (int)(rect.Left * ratio.X), (int)(rect.Top * ratio.Y),
                    (int)(rect.Width * ratio.X), (int)(rect.Height * ratio.Y));
            }

            private Rectangle rect_to_view(Rectangle rect, Size viewSize)
            {
                // Used once, when the calibration oval is first placed.
                return trans_rect(rect, ratio_to_view(viewSize));
            }

            private Rectangle rect_from_view(Rectangle rect, Size viewSize)
            {
                // Used each time the user moves or resizes the calibration oval.
                return trans_rect(rect, ratio_from_view(viewSize));
            }
        }

        /// <summary>
        /// How region numbers appear over the previews. None hides them, Current draws the selected
        /// index as a large outline over the picture, and All writes each region's name on its
        /// shape.
        /// </summary>
        public enum ShowIndexModes
        {
            /// <summary>
            /// Treated as neither Current nor All: the large index label stays hidden and shapes
            /// get no captions.
            /// </summary>
            none,
            Current,
            All
        }

		#region Windows Form Designer generated code

        /// <summary>
        /// Dispose releases it only when it has been assigned.
        /// </summary>
        private System.ComponentModel.IContainer components;

        private TableLayoutPanel tlpMain;
        private PictureBox picView;
        private Panel pnlMainItems;
        private RadioButton rbRemoval;
        private RadioButton rbAbandon;
        private RadioButton rbDetectionZone;
        private TabControl tabMainItems;
        private TabPage tpDetectionZone;
        private TabPage tpAbandon;
        private TabPage tpRemoval;
        private TableLayoutPanel tlpROI;
        private Label lblROI;
        private Label lblRemovalSensitivity;
        private HScrollBar hsbRemovalSensitivity;
        private ListBox lstROI;
        private Label lblRemovalSensitivityValue;
        private CheckBox chkTamperingEnabled;
        private Panel pnlCurDetection;
        private ComboBox cboCurrentDetection;
        private Label lblCurrentDetection;
        private Button btnClearPoints;
        private TableLayoutPanel tlpButton;
        private Button btnCancel;
        private Button btnOK;

		/// <summary>
		/// Holds one entry per defined type except LPR. Camera tampering is included here even
		/// though it has no button or page.
		/// </summary>
		private Dictionary<IVSTypes, CIVSInfo> _IVSInfo;
        /// <summary>
        /// Separate LPR entry, drawn on picView1 with its own list lstROI1. It is null unless the
        /// definitions include LPR.
        /// </summary>
        private CIVSInfo _LPR_IVS_Info;
		/// <summary>
		/// The dialog's working copy of the selected detection list and the tampering flag.
		/// </summary>
		private CIVSCurrentDetections _curDetections;
		/// <summary>
		/// Set by the combo box and the tampering checkbox when the selection really differs;
		/// nothing in this class sets it back to false.
		/// </summary>
		private bool _curDetectionsChanged;
        /// <summary>
        /// Passed to the constructor and read to decide which entries, combo items and controls
        /// exist.
        /// </summary>
        public Dictionary<IVSTypes, CIVSDefinations> definations;
        /// <summary>
        /// Filled by InitPageMap; _curIVSInfo looks up the selected tab in this map.
        /// </summary>
        private Dictionary<TabPage, IVSTypes> _pageMap;
        /// <summary>
        /// Large outlined index drawn over picView, created by InitIndexLabel in the constructor.
        /// </summary>
        private Label _lblIndex;
        /// <summary>
        /// Same overlay for the LPR preview picView1.
        /// </summary>
        private Label _lblIndex1;
        private CheckBox chkDetectZoneROIEnabled;
        private CheckBox chkAbandonROIEnabled;
        private CheckBox chkRemovalROIEnabled;
        private CheckBox chkLPRROIEnabled;
        private Label lblCameraTamperingSensitivity;
        private HScrollBar hsbCameraTamperingSensitivity;
        private Label lblCameraTamperingSensitivityValue;
        private GroupBox gbCameraTampering;
        private TabPage tpPeopleCounting;
        private Label lblParallelNumValue;
        private Label lblParallelNum;
        private HScrollBar hsbParallNum;
        private TabPage tpFighting;
        private NumericUpDown nudAlarmInterval;
        private Label lblAlarmInterval;
        private Label lblFightingSensitivityValue;
        private Label lblFightingSensitivity;
        private HScrollBar hsbFightingSensitivity;
        private NumericUpDown nudHumanHeight;
        private Label lblHumanHeight;
        private TabPage tpFall;
        private Label lblFallSensitivityValue;
        private Label lblFallSensitivity;
        private HScrollBar hsbFallSensitivity;
        private TabPage tpLoitering;
        private NumericUpDown nudLoiteringSeconds;
        private Label lblLoiteringSeconds;
        private Label lblLoiteringSensitivityValue;
        private Label lblLoiteringSensitivity;
        private HScrollBar hsbLoiteringSensitivity;
        private RadioButton rbLoitering;
        private RadioButton rbFall;
        private RadioButton rbFighting;
        private RadioButton rbPeopleCounting;
        private CheckBox chkPeopleCountingEnabled;
        private CheckBox chkFallEnabled;
        private CheckBox chkLoiteringEnabled;
        private TabPage tpOccupied;
        private CheckBox chkOccupiedEnabled;
        private Label lblOccupiedThresholdValue;
        private Label lblOccupiedThreshold;
        private HScrollBar hsbOccupiedThreshold;
        private Label lblOccupiedCurrentValue;
        private Label lblOccupiedCurrent;
        private RadioButton rbOccupied;
        private Label lblOccupiedFilter;
        private TableLayoutPanel tlpROI1;
        private Label lblROI1;
        private ListBox lstROI1;
        private Button btnClearPoints1;
        private PictureBox picView1;
        private Label lblLPRSettings;
        private TableLayoutPanel tlpOccupiedROISettings;
        private Label lblOccupiedROIName;
        private TextBox txtOccupiedROIName;
        private Label lblOccupiedFilterValue;
        private HScrollBar hsbOccupiedFilter;
        private Label lblOccupiedComplex;
        private Label lblOccupiedComplexValue;
        private HScrollBar hsbOccupiedComplex;
        private Label lblOccupiedCarFront;
        private Label lblOccupiedLicensePlate;
        private Label lblOccupiedWheel;
        private Label lblOccupiedBackground;
        private Label lblOccupiedCarFrontValue;
        private Label lblOccupiedLicensePlateValue;
        private Label lblOccupiedWheelValue;
        private Label lblOccupiedBackgroundValue;
        private HScrollBar hsbOccupiedCarFront;
        private HScrollBar hsbOccupiedLicensePlate;
        private HScrollBar hsbOccupiedWheel;
        private HScrollBar hsbOccupiedBackground;
        private TableLayoutPanel tlpLPRROISettings;
        private TextBox txtLPRROIName;
        private Label lblLPRROIName;
        private Button btnApply;
		
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// True when called through Dispose(); a finalizer call passes false and skips the
			// managed components.
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			// The base form releases its controls and handle after components is handled.
			base.Dispose( disposing );
		}

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.tlpMain = new System.Windows.Forms.TableLayoutPanel();
            this.picView = new System.Windows.Forms.PictureBox();
            this.pnlMainItems = new System.Windows.Forms.Panel();
            this.rbOccupied = new System.Windows.Forms.RadioButton();
            this.rbLoitering = new System.Windows.Forms.RadioButton();
            this.rbFall = new System.Windows.Forms.RadioButton();
            this.rbFighting = new System.Windows.Forms.RadioButton();
            this.rbPeopleCounting = new System.Windows.Forms.RadioButton();
            this.rbRemoval = new System.Windows.Forms.RadioButton();
            this.rbAbandon = new System.Windows.Forms.RadioButton();
            this.rbDetectionZone = new System.Windows.Forms.RadioButton();
            this.tabMainItems = new System.Windows.Forms.TabControl();
            this.tpDetectionZone = new System.Windows.Forms.TabPage();
            this.chkDetectZoneROIEnabled = new System.Windows.Forms.CheckBox();
            this.tpAbandon = new System.Windows.Forms.TabPage();
            this.chkAbandonROIEnabled = new System.Windows.Forms.CheckBox();
            this.tpRemoval = new System.Windows.Forms.TabPage();
            this.chkRemovalROIEnabled = new System.Windows.Forms.CheckBox();
            this.lblRemovalSensitivityValue = new System.Windows.Forms.Label();
            this.lblRemovalSensitivity = new System.Windows.Forms.Label();
            this.hsbRemovalSensitivity = new System.Windows.Forms.HScrollBar();
            this.tpPeopleCounting = new System.Windows.Forms.TabPage();
            this.chkPeopleCountingEnabled = new System.Windows.Forms.CheckBox();
            this.lblParallelNumValue = new System.Windows.Forms.Label();
            this.lblParallelNum = new System.Windows.Forms.Label();
            this.hsbParallNum = new System.Windows.Forms.HScrollBar();
            this.tpFighting = new System.Windows.Forms.TabPage();
            this.nudHumanHeight = new System.Windows.Forms.NumericUpDown();
            this.lblHumanHeight = new System.Windows.Forms.Label();
            this.nudAlarmInterval = new System.Windows.Forms.NumericUpDown();
            this.lblAlarmInterval = new System.Windows.Forms.Label();
            this.lblFightingSensitivityValue = new System.Windows.Forms.Label();
            this.lblFightingSensitivity = new System.Windows.Forms.Label();
            this.hsbFightingSensitivity = new System.Windows.Forms.HScrollBar();
            this.tpFall = new System.Windows.Forms.TabPage();
            this.chkFallEnabled = new System.Windows.Forms.CheckBox();
            this.lblFallSensitivityValue = new System.Windows.Forms.Label();
            this.lblFallSensitivity = new System.Windows.Forms.Label();
            this.hsbFallSensitivity = new System.Windows.Forms.HScrollBar();
            this.tpLoitering = new System.Windows.Forms.TabPage();
            this.chkLoiteringEnabled = new System.Windows.Forms.CheckBox();
            this.nudLoiteringSeconds = new System.Windows.Forms.NumericUpDown();
            this.lblLoiteringSeconds = new System.Windows.Forms.Label();
            this.lblLoiteringSensitivityValue = new System.Windows.Forms.Label();
            this.lblLoiteringSensitivity = new System.Windows.Forms.Label();
            this.hsbLoiteringSensitivity = new System.Windows.Forms.HScrollBar();
            this.tpOccupied = new System.Windows.Forms.TabPage();
            this.tlpOccupiedROISettings = new System.Windows.Forms.TableLayoutPanel();
            this.chkOccupiedEnabled = new System.Windows.Forms.CheckBox();
            this.lblOccupiedROIName = new System.Windows.Forms.Label();
            this.txtOccupiedROIName = new System.Windows.Forms.TextBox();
            this.lblOccupiedThreshold = new System.Windows.Forms.Label();
            this.lblOccupiedThresholdValue = new System.Windows.Forms.Label();
            this.hsbOccupiedThreshold = new System.Windows.Forms.HScrollBar();
            this.lblOccupiedFilter = new System.Windows.Forms.Label();
            this.lblOccupiedFilterValue = new System.Windows.Forms.Label();
            this.hsbOccupiedFilter = new System.Windows.Forms.HScrollBar();
            this.lblOccupiedCurrent = new System.Windows.Forms.Label();
            this.lblOccupiedCurrentValue = new System.Windows.Forms.Label();
            this.lblOccupiedComplex = new System.Windows.Forms.Label();
            this.lblOccupiedComplexValue = new System.Windows.Forms.Label();
            this.hsbOccupiedComplex = new System.Windows.Forms.HScrollBar();
            this.lblOccupiedCarFront = new System.Windows.Forms.Label();
            this.lblOccupiedLicensePlate = new System.Windows.Forms.Label();
            this.lblOccupiedWheel = new System.Windows.Forms.Label();
            this.lblOccupiedBackground = new System.Windows.Forms.Label();
            this.lblOccupiedCarFrontValue = new System.Windows.Forms.Label();
            this.lblOccupiedLicensePlateValue = new System.Windows.Forms.Label();
            this.lblOccupiedWheelValue = new System.Windows.Forms.Label();
            this.lblOccupiedBackgroundValue = new System.Windows.Forms.Label();
            this.hsbOccupiedCarFront = new System.Windows.Forms.HScrollBar();
            this.hsbOccupiedLicensePlate = new System.Windows.Forms.HScrollBar();
            this.hsbOccupiedWheel = new System.Windows.Forms.HScrollBar();
            this.hsbOccupiedBackground = new System.Windows.Forms.HScrollBar();
            this.tlpROI = new System.Windows.Forms.TableLayoutPanel();
            this.lblROI = new System.Windows.Forms.Label();
            this.lstROI = new System.Windows.Forms.ListBox();
            this.btnClearPoints = new System.Windows.Forms.Button();
            this.pnlCurDetection = new System.Windows.Forms.Panel();
            this.cboCurrentDetection = new System.Windows.Forms.ComboBox();
            this.lblCurrentDetection = new System.Windows.Forms.Label();
            this.tlpButton = new System.Windows.Forms.TableLayoutPanel();
            this.btnCancel = new System.Windows.Forms.Button();
            this.btnOK = new System.Windows.Forms.Button();
            this.gbCameraTampering = new System.Windows.Forms.GroupBox();
            this.chkTamperingEnabled = new System.Windows.Forms.CheckBox();
            this.lblCameraTamperingSensitivityValue = new System.Windows.Forms.Label();
            this.lblCameraTamperingSensitivity = new System.Windows.Forms.Label();
            this.hsbCameraTamperingSensitivity = new System.Windows.Forms.HScrollBar();
            this.tlpROI1 = new System.Windows.Forms.TableLayoutPanel();
            this.lblROI1 = new System.Windows.Forms.Label();
            this.lstROI1 = new System.Windows.Forms.ListBox();
            this.btnClearPoints1 = new System.Windows.Forms.Button();
            this.picView1 = new System.Windows.Forms.PictureBox();
            this.lblLPRSettings = new System.Windows.Forms.Label();
            this.tlpLPRROISettings = new System.Windows.Forms.TableLayoutPanel();
            this.txtLPRROIName = new System.Windows.Forms.TextBox();
            this.lblLPRROIName = new System.Windows.Forms.Label();
            this.chkLPRROIEnabled = new System.Windows.Forms.CheckBox();
            this.btnApply = new System.Windows.Forms.Button();
            this.tlpMain.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picView1)).BeginInit();
            this.pnlMainItems.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picView)).BeginInit();
            this.tabMainItems.SuspendLayout();
            this.tpDetectionZone.SuspendLayout();
            this.tpAbandon.SuspendLayout();
            this.tpRemoval.SuspendLayout();
            this.tpPeopleCounting.SuspendLayout();
            this.tpFighting.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nudHumanHeight)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudAlarmInterval)).BeginInit();
            this.tpFall.SuspendLayout();
            this.tpLoitering.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nudLoiteringSeconds)).BeginInit();
            this.tpOccupied.SuspendLayout();
            this.tlpOccupiedROISettings.SuspendLayout();
            this.tlpROI.SuspendLayout();
            this.pnlCurDetection.SuspendLayout();
            this.tlpButton.SuspendLayout();
            this.gbCameraTampering.SuspendLayout();
            this.tlpROI1.SuspendLayout();
            this.tlpLPRROISettings.SuspendLayout();
            this.SuspendLayout();
            // 
            // tlpMain
            // 
            this.tlpMain.ColumnCount = 6;
            this.tlpMain.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0F));
            this.tlpMain.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80F));
            this.tlpMain.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 480F));
            this.tlpMain.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80F));
            this.tlpMain.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 480F));
            this.tlpMain.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpMain.Controls.Add(this.picView1, 4, 2);
            this.tlpMain.Controls.Add(this.tlpROI1, 3, 2);
            this.tlpMain.Controls.Add(this.pnlMainItems, 0, 0);
            this.tlpMain.Controls.Add(this.picView, 2, 2);
            this.tlpMain.Controls.Add(this.tabMainItems, 1, 4);
            this.tlpMain.Controls.Add(this.tlpROI, 1, 2);
            this.tlpMain.Controls.Add(this.pnlCurDetection, 0, 1);
            this.tlpMain.Controls.Add(this.tlpButton, 0, 6);
            this.tlpMain.Controls.Add(this.gbCameraTampering, 1, 5);
            this.tlpMain.Controls.Add(this.lblLPRSettings, 4, 1);
            this.tlpMain.Controls.Add(this.tlpLPRROISettings, 4, 4);
            this.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tlpMain.Location = new System.Drawing.Point(0, 0);
            this.tlpMain.Margin = new System.Windows.Forms.Padding(0);
            this.tlpMain.Name = "tlpMain";
            this.tlpMain.RowCount = 7;
            this.tlpMain.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8F));
            this.tlpMain.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32F));
            this.tlpMain.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 360F));
            this.tlpMain.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8F));
            this.tlpMain.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpMain.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 64F));
            this.tlpMain.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32F));
            this.tlpMain.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tlpMain.Size = new System.Drawing.Size(1116, 675);
            this.tlpMain.TabIndex = 0;
            // 
            // picView1
            // 
            this.picView1.BackColor = System.Drawing.Color.Black;
            this.picView1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.picView1.Location = new System.Drawing.Point(640, 40);
            this.picView1.Margin = new System.Windows.Forms.Padding(0);
            this.picView1.Name = "picView1";
            this.picView1.Size = new System.Drawing.Size(480, 360);
            this.picView1.TabIndex = 15;
            this.picView1.TabStop = false;
            // 
            // tlpROI1
            // 
            this.tlpROI1.ColumnCount = 1;
            this.tlpROI1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpROI1.Controls.Add(this.lblROI1, 0, 0);
            this.tlpROI1.Controls.Add(this.lstROI1, 0, 1);
            this.tlpROI1.Controls.Add(this.btnClearPoints1, 0, 2);
            this.tlpROI1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tlpROI1.Location = new System.Drawing.Point(564, 40);
            this.tlpROI1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.tlpROI1.Name = "tlpROI1";
            this.tlpROI1.RowCount = 3;
            this.tlpROI1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tlpROI1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpROI1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48F));
            this.tlpROI1.Size = new System.Drawing.Size(72, 360);
            this.tlpROI1.TabIndex = 14;
            // 
            // lblROI1
            // 
            this.lblROI1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblROI1.Location = new System.Drawing.Point(3, 0);
            this.lblROI1.Name = "lblROI1";
            this.lblROI1.Size = new System.Drawing.Size(66, 20);
            this.lblROI1.TabIndex = 0;
            this.lblROI1.Text = "ROI";
            this.lblROI1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lstROI1
            // 
            this.lstROI1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lstROI1.FormattingEnabled = true;
            this.lstROI1.ItemHeight = 15;
            this.lstROI1.Location = new System.Drawing.Point(3, 23);
            this.lstROI1.Name = "lstROI1";
            this.lstROI1.Size = new System.Drawing.Size(66, 274);
            this.lstROI1.TabIndex = 1;
            this.lstROI1.SelectedIndexChanged += new System.EventHandler(this.lstROI1_SelectedIndexChanged);
            // 
            // btnClearPoints1
            // 
            this.btnClearPoints1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.btnClearPoints1.Location = new System.Drawing.Point(3, 315);
            this.btnClearPoints1.Name = "btnClearPoints1";
            this.btnClearPoints1.Size = new System.Drawing.Size(66, 42);
            this.btnClearPoints1.TabIndex = 2;
            this.btnClearPoints1.Text = "Clear Points";
            this.btnClearPoints1.UseVisualStyleBackColor = true;
            this.btnClearPoints1.Click += new System.EventHandler(this.btnClearPoints1_Click);
            // 
            // pnlMainItems
            // 
            this.pnlMainItems.Controls.Add(this.rbOccupied);
            this.pnlMainItems.Controls.Add(this.rbLoitering);
            this.pnlMainItems.Controls.Add(this.rbFall);
            this.pnlMainItems.Controls.Add(this.rbFighting);
            this.pnlMainItems.Controls.Add(this.rbPeopleCounting);
            this.pnlMainItems.Controls.Add(this.rbRemoval);
            this.pnlMainItems.Controls.Add(this.rbAbandon);
            this.pnlMainItems.Controls.Add(this.rbDetectionZone);
            this.pnlMainItems.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlMainItems.Location = new System.Drawing.Point(0, 0);
            this.pnlMainItems.Margin = new System.Windows.Forms.Padding(0);
            this.pnlMainItems.Name = "pnlMainItems";
            this.tlpMain.SetRowSpan(this.pnlMainItems, 5);
            this.pnlMainItems.Size = new System.Drawing.Size(1, 579);
            this.pnlMainItems.TabIndex = 7;
            // 
            // rbOccupied
            // 
            this.rbOccupied.Appearance = System.Windows.Forms.Appearance.Button;
            this.rbOccupied.Cursor = System.Windows.Forms.Cursors.Hand;
            this.rbOccupied.Dock = System.Windows.Forms.DockStyle.Top;
            this.rbOccupied.FlatAppearance.BorderSize = 0;
            this.rbOccupied.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray;
            this.rbOccupied.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray;
            this.rbOccupied.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.rbOccupied.Font = new System.Drawing.Font("Arial", 12F);
            this.rbOccupied.ForeColor = System.Drawing.Color.Black;
            this.rbOccupied.Location = new System.Drawing.Point(0, 224);
            this.rbOccupied.Margin = new System.Windows.Forms.Padding(0);
            this.rbOccupied.Name = "rbOccupied";
            this.rbOccupied.Size = new System.Drawing.Size(1, 32);
            this.rbOccupied.TabIndex = 11;
            this.rbOccupied.Text = "Occupied";
            this.rbOccupied.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.rbOccupied.UseVisualStyleBackColor = true;
            this.rbOccupied.CheckedChanged += new System.EventHandler(this.rbMainItems_CheckChanged);
            // 
            // rbLoitering
            // 
            this.rbLoitering.Appearance = System.Windows.Forms.Appearance.Button;
            this.rbLoitering.Cursor = System.Windows.Forms.Cursors.Hand;
            this.rbLoitering.Dock = System.Windows.Forms.DockStyle.Top;
            this.rbLoitering.FlatAppearance.BorderSize = 0;
            this.rbLoitering.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray;
            this.rbLoitering.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray;
            this.rbLoitering.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.rbLoitering.Font = new System.Drawing.Font("Arial", 12F);
            this.rbLoitering.ForeColor = System.Drawing.Color.Black;
            this.rbLoitering.Location = new System.Drawing.Point(0, 192);
            this.rbLoitering.Margin = new System.Windows.Forms.Padding(0);
            this.rbLoitering.Name = "rbLoitering";
            this.rbLoitering.Size = new System.Drawing.Size(1, 32);
            this.rbLoitering.TabIndex = 10;
            this.rbLoitering.Text = "Loitering";
            this.rbLoitering.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.rbLoitering.UseVisualStyleBackColor = true;
            this.rbLoitering.CheckedChanged += new System.EventHandler(this.rbMainItems_CheckChanged);
            // 
            // rbFall
            // 
            this.rbFall.Appearance = System.Windows.Forms.Appearance.Button;
            this.rbFall.Cursor = System.Windows.Forms.Cursors.Hand;
            this.rbFall.Dock = System.Windows.Forms.DockStyle.Top;
            this.rbFall.FlatAppearance.BorderSize = 0;
            this.rbFall.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray;
            this.rbFall.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray;
            this.rbFall.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.rbFall.Font = new System.Drawing.Font("Arial", 12F);
            this.rbFall.ForeColor = System.Drawing.Color.Black;
            this.rbFall.Location = new System.Drawing.Point(0, 160);
            this.rbFall.Margin = new System.Windows.Forms.Padding(0);
            this.rbFall.Name = "rbFall";
            this.rbFall.Size = new System.Drawing.Size(1, 32);
            this.rbFall.TabIndex = 9;
            this.rbFall.Text = "Fall";
            this.rbFall.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.rbFall.UseVisualStyleBackColor = true;
            this.rbFall.CheckedChanged += new System.EventHandler(this.rbMainItems_CheckChanged);
            // 
            // rbFighting
            // 
            this.rbFighting.Appearance = System.Windows.Forms.Appearance.Button;
            this.rbFighting.Cursor = System.Windows.Forms.Cursors.Hand;
            this.rbFighting.Dock = System.Windows.Forms.DockStyle.Top;
            this.rbFighting.FlatAppearance.BorderSize = 0;
            this.rbFighting.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray;
            this.rbFighting.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray;
            this.rbFighting.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.rbFighting.Font = new System.Drawing.Font("Arial", 12F);
            this.rbFighting.ForeColor = System.Drawing.Color.Black;
            this.rbFighting.Location = new System.Drawing.Point(0, 128);
            this.rbFighting.Margin = new System.Windows.Forms.Padding(0);
            this.rbFighting.Name = "rbFighting";
            this.rbFighting.Size = new System.Drawing.Size(1, 32);
            this.rbFighting.TabIndex = 8;
            this.rbFighting.Text = "Fighting";
            this.rbFighting.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.rbFighting.UseVisualStyleBackColor = true;
            this.rbFighting.CheckedChanged += new System.EventHandler(this.rbMainItems_CheckChanged);
            // 
            // rbPeopleCounting
            // 
            this.rbPeopleCounting.Appearance = System.Windows.Forms.Appearance.Button;
            this.rbPeopleCounting.Cursor = System.Windows.Forms.Cursors.Hand;
            this.rbPeopleCounting.Dock = System.Windows.Forms.DockStyle.Top;
            this.rbPeopleCounting.FlatAppearance.BorderSize = 0;
            this.rbPeopleCounting.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray;
            this.rbPeopleCounting.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray;
            this.rbPeopleCounting.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.rbPeopleCounting.Font = new System.Drawing.Font("Arial", 12F);
            this.rbPeopleCounting.ForeColor = System.Drawing.Color.Black;
            this.rbPeopleCounting.Location = new System.Drawing.Point(0, 96);
            this.rbPeopleCounting.Margin = new System.Windows.Forms.Padding(0);
            this.rbPeopleCounting.Name = "rbPeopleCounting";
            this.rbPeopleCounting.Size = new System.Drawing.Size(1, 32);
            this.rbPeopleCounting.TabIndex = 7;
            this.rbPeopleCounting.Text = "PeopleCounting";
            this.rbPeopleCounting.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.rbPeopleCounting.UseVisualStyleBackColor = true;
            this.rbPeopleCounting.CheckedChanged += new System.EventHandler(this.rbMainItems_CheckChanged);
            // 
            // rbRemoval
            // 
            this.rbRemoval.Appearance = System.Windows.Forms.Appearance.Button;
            this.rbRemoval.Cursor = System.Windows.Forms.Cursors.Hand;
            this.rbRemoval.Dock = System.Windows.Forms.DockStyle.Top;
            this.rbRemoval.FlatAppearance.BorderSize = 0;
            this.rbRemoval.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray;
            this.rbRemoval.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray;
            this.rbRemoval.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.rbRemoval.Font = new System.Drawing.Font("Arial", 12F);
            this.rbRemoval.ForeColor = System.Drawing.Color.Black;
            this.rbRemoval.Location = new System.Drawing.Point(0, 64);
            this.rbRemoval.Margin = new System.Windows.Forms.Padding(0);
            this.rbRemoval.Name = "rbRemoval";
            this.rbRemoval.Size = new System.Drawing.Size(1, 32);
            this.rbRemoval.TabIndex = 5;
            this.rbRemoval.Text = "Removal";
            this.rbRemoval.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.rbRemoval.UseVisualStyleBackColor = true;
            this.rbRemoval.CheckedChanged += new System.EventHandler(this.rbMainItems_CheckChanged);
            // 
            // rbAbandon
            // 
            this.rbAbandon.Appearance = System.Windows.Forms.Appearance.Button;
            this.rbAbandon.Cursor = System.Windows.Forms.Cursors.Hand;
            this.rbAbandon.Dock = System.Windows.Forms.DockStyle.Top;
            this.rbAbandon.FlatAppearance.BorderSize = 0;
            this.rbAbandon.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray;
            this.rbAbandon.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray;
            this.rbAbandon.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.rbAbandon.Font = new System.Drawing.Font("Arial", 12F);
            this.rbAbandon.ForeColor = System.Drawing.Color.Black;
            this.rbAbandon.Location = new System.Drawing.Point(0, 32);
            this.rbAbandon.Margin = new System.Windows.Forms.Padding(0);
            this.rbAbandon.Name = "rbAbandon";
            this.rbAbandon.Size = new System.Drawing.Size(1, 32);
            this.rbAbandon.TabIndex = 4;
            this.rbAbandon.Text = "Abandon";
            this.rbAbandon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.rbAbandon.UseVisualStyleBackColor = true;
            this.rbAbandon.CheckedChanged += new System.EventHandler(this.rbMainItems_CheckChanged);
            // 
            // rbDetectionZone
            // 
            this.rbDetectionZone.Appearance = System.Windows.Forms.Appearance.Button;
            this.rbDetectionZone.Checked = true;
            this.rbDetectionZone.Cursor = System.Windows.Forms.Cursors.Hand;
            this.rbDetectionZone.Dock = System.Windows.Forms.DockStyle.Top;
            this.rbDetectionZone.FlatAppearance.BorderSize = 0;
            this.rbDetectionZone.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray;
            this.rbDetectionZone.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray;
            this.rbDetectionZone.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.rbDetectionZone.Font = new System.Drawing.Font("Arial", 12F);
            this.rbDetectionZone.ForeColor = System.Drawing.Color.Black;
            this.rbDetectionZone.Location = new System.Drawing.Point(0, 0);
            this.rbDetectionZone.Margin = new System.Windows.Forms.Padding(0);
            this.rbDetectionZone.Name = "rbDetectionZone";
            this.rbDetectionZone.Size = new System.Drawing.Size(1, 32);
            this.rbDetectionZone.TabIndex = 3;
            this.rbDetectionZone.TabStop = true;
            this.rbDetectionZone.Text = "Detection Zone";
            this.rbDetectionZone.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.rbDetectionZone.UseVisualStyleBackColor = true;
            this.rbDetectionZone.CheckedChanged += new System.EventHandler(this.rbMainItems_CheckChanged);
            // 
            // picView
            // 
            this.picView.BackColor = System.Drawing.Color.Black;
            this.picView.Dock = System.Windows.Forms.DockStyle.Fill;
            this.picView.Location = new System.Drawing.Point(80, 40);
            this.picView.Margin = new System.Windows.Forms.Padding(0);
            this.picView.Name = "picView";
            this.picView.Size = new System.Drawing.Size(480, 360);
            this.picView.TabIndex = 8;
            this.picView.TabStop = false;
            // 
            // tabMainItems
            // 
            this.tabMainItems.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.tabMainItems.Appearance = System.Windows.Forms.TabAppearance.FlatButtons;
            this.tlpMain.SetColumnSpan(this.tabMainItems, 2);
            this.tabMainItems.Controls.Add(this.tpDetectionZone);
            this.tabMainItems.Controls.Add(this.tpAbandon);
            this.tabMainItems.Controls.Add(this.tpRemoval);
            this.tabMainItems.Controls.Add(this.tpPeopleCounting);
            this.tabMainItems.Controls.Add(this.tpFighting);
            this.tabMainItems.Controls.Add(this.tpFall);
            this.tabMainItems.Controls.Add(this.tpLoitering);
            this.tabMainItems.Controls.Add(this.tpOccupied);
            this.tabMainItems.Location = new System.Drawing.Point(3, 411);
            this.tabMainItems.Name = "tabMainItems";
            this.tabMainItems.SelectedIndex = 0;
            this.tabMainItems.Size = new System.Drawing.Size(554, 165);
            this.tabMainItems.TabIndex = 9;
            this.tabMainItems.Selected += new System.Windows.Forms.TabControlEventHandler(this.tabMainItems_Selected);
            // 
            // tpDetectionZone
            // 
            this.tpDetectionZone.Controls.Add(this.chkDetectZoneROIEnabled);
            this.tpDetectionZone.Location = new System.Drawing.Point(4, 27);
            this.tpDetectionZone.Name = "tpDetectionZone";
            this.tpDetectionZone.Padding = new System.Windows.Forms.Padding(3);
            this.tpDetectionZone.Size = new System.Drawing.Size(546, 134);
            this.tpDetectionZone.TabIndex = 0;
            this.tpDetectionZone.Text = "DetectionZone";
            this.tpDetectionZone.UseVisualStyleBackColor = true;
            // 
            // chkDetectZoneROIEnabled
            // 
            this.chkDetectZoneROIEnabled.AutoSize = true;
            this.chkDetectZoneROIEnabled.Dock = System.Windows.Forms.DockStyle.Left;
            this.chkDetectZoneROIEnabled.Location = new System.Drawing.Point(3, 3);
            this.chkDetectZoneROIEnabled.Name = "chkDetectZoneROIEnabled";
            this.chkDetectZoneROIEnabled.Size = new System.Drawing.Size(72, 128);
            this.chkDetectZoneROIEnabled.TabIndex = 0;
            this.chkDetectZoneROIEnabled.Text = "Enabled";
            this.chkDetectZoneROIEnabled.UseVisualStyleBackColor = true;
            this.chkDetectZoneROIEnabled.CheckedChanged += new System.EventHandler(this.chkDetectZoneROIEnabled_CheckedChanged);
            // 
            // tpAbandon
            // 
            this.tpAbandon.Controls.Add(this.chkAbandonROIEnabled);
            this.tpAbandon.Location = new System.Drawing.Point(4, 27);
            this.tpAbandon.Name = "tpAbandon";
            this.tpAbandon.Padding = new System.Windows.Forms.Padding(3);
            this.tpAbandon.Size = new System.Drawing.Size(546, 138);
            this.tpAbandon.TabIndex = 1;
            this.tpAbandon.Text = "Abandon";
            this.tpAbandon.UseVisualStyleBackColor = true;
            // 
            // chkAbandonROIEnabled
            // 
            this.chkAbandonROIEnabled.AutoSize = true;
            this.chkAbandonROIEnabled.Dock = System.Windows.Forms.DockStyle.Left;
            this.chkAbandonROIEnabled.Location = new System.Drawing.Point(3, 3);
            this.chkAbandonROIEnabled.Name = "chkAbandonROIEnabled";
            this.chkAbandonROIEnabled.Size = new System.Drawing.Size(72, 132);
            this.chkAbandonROIEnabled.TabIndex = 1;
            this.chkAbandonROIEnabled.Text = "Enabled";
            this.chkAbandonROIEnabled.UseVisualStyleBackColor = true;
            this.chkAbandonROIEnabled.CheckedChanged += new System.EventHandler(this.chkAbandonROIEnabled_CheckedChanged);
            // 
            // tpRemoval
            // 
            this.tpRemoval.Controls.Add(this.chkRemovalROIEnabled);
            this.tpRemoval.Controls.Add(this.lblRemovalSensitivityValue);
            this.tpRemoval.Controls.Add(this.lblRemovalSensitivity);
            this.tpRemoval.Controls.Add(this.hsbRemovalSensitivity);
            this.tpRemoval.Location = new System.Drawing.Point(4, 27);
            this.tpRemoval.Name = "tpRemoval";
            this.tpRemoval.Padding = new System.Windows.Forms.Padding(3);
            this.tpRemoval.Size = new System.Drawing.Size(546, 138);
            this.tpRemoval.TabIndex = 2;
            this.tpRemoval.Text = "Removal";
            this.tpRemoval.UseVisualStyleBackColor = true;
            // 
            // chkRemovalROIEnabled
            // 
            this.chkRemovalROIEnabled.AutoSize = true;
            this.chkRemovalROIEnabled.Location = new System.Drawing.Point(3, 3);
            this.chkRemovalROIEnabled.Name = "chkRemovalROIEnabled";
            this.chkRemovalROIEnabled.Size = new System.Drawing.Size(72, 19);
            this.chkRemovalROIEnabled.TabIndex = 3;
            this.chkRemovalROIEnabled.Text = "Enabled";
            this.chkRemovalROIEnabled.UseVisualStyleBackColor = true;
            this.chkRemovalROIEnabled.CheckedChanged += new System.EventHandler(this.chkRemovalROIEnabled_CheckedChanged);
            // 
            // lblRemovalSensitivityValue
            // 
            this.lblRemovalSensitivityValue.AutoSize = true;
            this.lblRemovalSensitivityValue.Location = new System.Drawing.Point(173, 26);
            this.lblRemovalSensitivityValue.Name = "lblRemovalSensitivityValue";
            this.lblRemovalSensitivityValue.Size = new System.Drawing.Size(22, 15);
            this.lblRemovalSensitivityValue.TabIndex = 2;
            this.lblRemovalSensitivityValue.Text = "(1)";
            // 
            // lblRemovalSensitivity
            // 
            this.lblRemovalSensitivity.AutoSize = true;
            this.lblRemovalSensitivity.Location = new System.Drawing.Point(173, 5);
            this.lblRemovalSensitivity.Name = "lblRemovalSensitivity";
            this.lblRemovalSensitivity.Size = new System.Drawing.Size(64, 15);
            this.lblRemovalSensitivity.TabIndex = 1;
            this.lblRemovalSensitivity.Text = "Sensitivity:";
            // 
            // hsbRemovalSensitivity
            // 
            this.hsbRemovalSensitivity.LargeChange = 1;
            this.hsbRemovalSensitivity.Location = new System.Drawing.Point(204, 26);
            this.hsbRemovalSensitivity.Maximum = 5;
            this.hsbRemovalSensitivity.Minimum = 1;
            this.hsbRemovalSensitivity.Name = "hsbRemovalSensitivity";
            this.hsbRemovalSensitivity.Size = new System.Drawing.Size(149, 16);
            this.hsbRemovalSensitivity.TabIndex = 0;
            this.hsbRemovalSensitivity.Value = 1;
            this.hsbRemovalSensitivity.ValueChanged += new System.EventHandler(this.hsbRemovalSensitivity_ValueChanged);
            this.hsbRemovalSensitivity.Scroll += new System.Windows.Forms.ScrollEventHandler(this.hsbRemovalSensitivity_Scroll);
            // 
            // tpPeopleCounting
            // 
            this.tpPeopleCounting.Controls.Add(this.chkPeopleCountingEnabled);
            this.tpPeopleCounting.Controls.Add(this.lblParallelNumValue);
            this.tpPeopleCounting.Controls.Add(this.lblParallelNum);
            this.tpPeopleCounting.Controls.Add(this.hsbParallNum);
            this.tpPeopleCounting.Location = new System.Drawing.Point(4, 27);
            this.tpPeopleCounting.Name = "tpPeopleCounting";
            this.tpPeopleCounting.Padding = new System.Windows.Forms.Padding(3);
            this.tpPeopleCounting.Size = new System.Drawing.Size(546, 138);
            this.tpPeopleCounting.TabIndex = 4;
            this.tpPeopleCounting.Text = "PeopleCounting";
            this.tpPeopleCounting.UseVisualStyleBackColor = true;
            // 
            // chkPeopleCountingEnabled
            // 
            this.chkPeopleCountingEnabled.AutoSize = true;
            this.chkPeopleCountingEnabled.Location = new System.Drawing.Point(3, 3);
            this.chkPeopleCountingEnabled.Name = "chkPeopleCountingEnabled";
            this.chkPeopleCountingEnabled.Size = new System.Drawing.Size(72, 19);
            this.chkPeopleCountingEnabled.TabIndex = 6;
            this.chkPeopleCountingEnabled.Text = "Enabled";
            this.chkPeopleCountingEnabled.UseVisualStyleBackColor = true;
            this.chkPeopleCountingEnabled.CheckedChanged += new System.EventHandler(this.chkPeopleCountingEnabled_CheckedChanged);
            // 
            // lblParallelNumValue
            // 
            this.lblParallelNumValue.AutoSize = true;
            this.lblParallelNumValue.Location = new System.Drawing.Point(173, 26);
            this.lblParallelNumValue.Name = "lblParallelNumValue";
            this.lblParallelNumValue.Size = new System.Drawing.Size(22, 15);
            this.lblParallelNumValue.TabIndex = 5;
            this.lblParallelNumValue.Text = "(3)";
            // 
            // lblParallelNum
            // 
            this.lblParallelNum.AutoSize = true;
            this.lblParallelNum.Location = new System.Drawing.Point(173, 5);
            this.lblParallelNum.Name = "lblParallelNum";
            this.lblParallelNum.Size = new System.Drawing.Size(82, 15);
            this.lblParallelNum.TabIndex = 4;
            this.lblParallelNum.Text = "Parallel Num:";
            // 
            // hsbParallNum
            // 
            this.hsbParallNum.LargeChange = 1;
            this.hsbParallNum.Location = new System.Drawing.Point(204, 26);
            this.hsbParallNum.Maximum = 5;
            this.hsbParallNum.Minimum = 1;
            this.hsbParallNum.Name = "hsbParallNum";
            this.hsbParallNum.Size = new System.Drawing.Size(149, 16);
            this.hsbParallNum.TabIndex = 3;
            this.hsbParallNum.Value = 3;
            this.hsbParallNum.ValueChanged += new System.EventHandler(this.hsbParallNum_ValueChanged);
            this.hsbParallNum.Scroll += new System.Windows.Forms.ScrollEventHandler(this.hsbParallNum_Scroll);
            // 
            // tpFighting
            // 
            this.tpFighting.Controls.Add(this.nudHumanHeight);
            this.tpFighting.Controls.Add(this.lblHumanHeight);
            this.tpFighting.Controls.Add(this.nudAlarmInterval);
            this.tpFighting.Controls.Add(this.lblAlarmInterval);
            this.tpFighting.Controls.Add(this.lblFightingSensitivityValue);
            this.tpFighting.Controls.Add(this.lblFightingSensitivity);
            this.tpFighting.Controls.Add(this.hsbFightingSensitivity);
            this.tpFighting.Location = new System.Drawing.Point(4, 27);
            this.tpFighting.Name = "tpFighting";
            this.tpFighting.Padding = new System.Windows.Forms.Padding(3);
            this.tpFighting.Size = new System.Drawing.Size(546, 138);
            this.tpFighting.TabIndex = 5;
            this.tpFighting.Text = "Fighting";
            this.tpFighting.UseVisualStyleBackColor = true;
            // 
            // nudHumanHeight
            // 
            this.nudHumanHeight.Location = new System.Drawing.Point(35, 61);
            this.nudHumanHeight.Maximum = new decimal(new int[] {
            120,
            0,
            0,
            0});
            this.nudHumanHeight.Name = "nudHumanHeight";
            this.nudHumanHeight.Size = new System.Drawing.Size(70, 21);
            this.nudHumanHeight.TabIndex = 9;
            this.nudHumanHeight.Value = new decimal(new int[] {
            60,
            0,
            0,
            0});
            this.nudHumanHeight.ValueChanged += new System.EventHandler(this.nudHumanHeight_ValueChanged);
            // 
            // lblHumanHeight
            // 
            this.lblHumanHeight.AutoSize = true;
            this.lblHumanHeight.Location = new System.Drawing.Point(7, 45);
            this.lblHumanHeight.Name = "lblHumanHeight";
            this.lblHumanHeight.Size = new System.Drawing.Size(88, 15);
            this.lblHumanHeight.TabIndex = 8;
            this.lblHumanHeight.Text = "human Height:";
            // 
            // nudAlarmInterval
            // 
            this.nudAlarmInterval.Location = new System.Drawing.Point(35, 21);
            this.nudAlarmInterval.Maximum = new decimal(new int[] {
            600,
            0,
            0,
            0});
            this.nudAlarmInterval.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nudAlarmInterval.Name = "nudAlarmInterval";
            this.nudAlarmInterval.Size = new System.Drawing.Size(70, 21);
            this.nudAlarmInterval.TabIndex = 7;
            this.nudAlarmInterval.Value = new decimal(new int[] {
            5,
            0,
            0,
            0});
            this.nudAlarmInterval.ValueChanged += new System.EventHandler(this.nudAlarmInterval_ValueChanged);
            // 
            // lblAlarmInterval
            // 
            this.lblAlarmInterval.AutoSize = true;
            this.lblAlarmInterval.Location = new System.Drawing.Point(7, 5);
            this.lblAlarmInterval.Name = "lblAlarmInterval";
            this.lblAlarmInterval.Size = new System.Drawing.Size(84, 15);
            this.lblAlarmInterval.TabIndex = 6;
            this.lblAlarmInterval.Text = "Alarm Interval:";
            // 
            // lblFightingSensitivityValue
            // 
            this.lblFightingSensitivityValue.AutoSize = true;
            this.lblFightingSensitivityValue.Location = new System.Drawing.Point(173, 26);
            this.lblFightingSensitivityValue.Name = "lblFightingSensitivityValue";
            this.lblFightingSensitivityValue.Size = new System.Drawing.Size(22, 15);
            this.lblFightingSensitivityValue.TabIndex = 5;
            this.lblFightingSensitivityValue.Text = "(5)";
            // 
            // lblFightingSensitivity
            // 
            this.lblFightingSensitivity.AutoSize = true;
            this.lblFightingSensitivity.Location = new System.Drawing.Point(173, 5);
            this.lblFightingSensitivity.Name = "lblFightingSensitivity";
            this.lblFightingSensitivity.Size = new System.Drawing.Size(64, 15);
            this.lblFightingSensitivity.TabIndex = 4;
            this.lblFightingSensitivity.Text = "Sensitivity:";
            // 
            // hsbFightingSensitivity
            // 
            this.hsbFightingSensitivity.LargeChange = 1;
            this.hsbFightingSensitivity.Location = new System.Drawing.Point(204, 26);
            this.hsbFightingSensitivity.Maximum = 10;
            this.hsbFightingSensitivity.Minimum = 1;
            this.hsbFightingSensitivity.Name = "hsbFightingSensitivity";
            this.hsbFightingSensitivity.Size = new System.Drawing.Size(149, 16);
            this.hsbFightingSensitivity.TabIndex = 3;
            this.hsbFightingSensitivity.Value = 5;
            this.hsbFightingSensitivity.ValueChanged += new System.EventHandler(this.hsbFightingSensitivity_ValueChanged);
            this.hsbFightingSensitivity.Scroll += new System.Windows.Forms.ScrollEventHandler(this.hsbFightingSensitivity_Scroll);
            // 
            // tpFall
            // 
            this.tpFall.Controls.Add(this.chkFallEnabled);
            this.tpFall.Controls.Add(this.lblFallSensitivityValue);
            this.tpFall.Controls.Add(this.lblFallSensitivity);
            this.tpFall.Controls.Add(this.hsbFallSensitivity);
            this.tpFall.Location = new System.Drawing.Point(4, 27);
            this.tpFall.Name = "tpFall";
            this.tpFall.Padding = new System.Windows.Forms.Padding(3);
            this.tpFall.Size = new System.Drawing.Size(546, 138);
            this.tpFall.TabIndex = 6;
            this.tpFall.Text = "Fall";
            this.tpFall.UseVisualStyleBackColor = true;
            // 
            // chkFallEnabled
            // 
            this.chkFallEnabled.AutoSize = true;
            this.chkFallEnabled.Location = new System.Drawing.Point(3, 3);
            this.chkFallEnabled.Name = "chkFallEnabled";
            this.chkFallEnabled.Size = new System.Drawing.Size(72, 19);
            this.chkFallEnabled.TabIndex = 9;
            this.chkFallEnabled.Text = "Enabled";
            this.chkFallEnabled.UseVisualStyleBackColor = true;
            this.chkFallEnabled.CheckedChanged += new System.EventHandler(this.chkFallEnabled_CheckedChanged);
            // 
            // lblFallSensitivityValue
            // 
            this.lblFallSensitivityValue.AutoSize = true;
            this.lblFallSensitivityValue.Location = new System.Drawing.Point(173, 26);
            this.lblFallSensitivityValue.Name = "lblFallSensitivityValue";
            this.lblFallSensitivityValue.Size = new System.Drawing.Size(22, 15);
            this.lblFallSensitivityValue.TabIndex = 8;
            this.lblFallSensitivityValue.Text = "(3)";
            // 
            // lblFallSensitivity
            // 
            this.lblFallSensitivity.AutoSize = true;
            this.lblFallSensitivity.Location = new System.Drawing.Point(173, 5);
            this.lblFallSensitivity.Name = "lblFallSensitivity";
            this.lblFallSensitivity.Size = new System.Drawing.Size(64, 15);
            this.lblFallSensitivity.TabIndex = 7;
            this.lblFallSensitivity.Text = "Sensitivity:";
            // 
            // hsbFallSensitivity
            // 
            this.hsbFallSensitivity.LargeChange = 1;
            this.hsbFallSensitivity.Location = new System.Drawing.Point(204, 26);
            this.hsbFallSensitivity.Maximum = 5;
            this.hsbFallSensitivity.Minimum = 1;
            this.hsbFallSensitivity.Name = "hsbFallSensitivity";
            this.hsbFallSensitivity.Size = new System.Drawing.Size(149, 16);
            this.hsbFallSensitivity.TabIndex = 6;
            this.hsbFallSensitivity.Value = 3;
            this.hsbFallSensitivity.ValueChanged += new System.EventHandler(this.hsbFallSensitivity_ValueChanged);
            this.hsbFallSensitivity.Scroll += new System.Windows.Forms.ScrollEventHandler(this.hsbFallSensitivity_Scroll);
            // 
            // tpLoitering
            // 
            this.tpLoitering.Controls.Add(this.chkLoiteringEnabled);
            this.tpLoitering.Controls.Add(this.nudLoiteringSeconds);
            this.tpLoitering.Controls.Add(this.lblLoiteringSeconds);
            this.tpLoitering.Controls.Add(this.lblLoiteringSensitivityValue);
            this.tpLoitering.Controls.Add(this.lblLoiteringSensitivity);
            this.tpLoitering.Controls.Add(this.hsbLoiteringSensitivity);
            this.tpLoitering.Location = new System.Drawing.Point(4, 27);
            this.tpLoitering.Name = "tpLoitering";
            this.tpLoitering.Padding = new System.Windows.Forms.Padding(3);
            this.tpLoitering.Size = new System.Drawing.Size(546, 138);
            this.tpLoitering.TabIndex = 7;
            this.tpLoitering.Text = "Loitering";
            this.tpLoitering.UseVisualStyleBackColor = true;
            // 
            // chkLoiteringEnabled
            // 
            this.chkLoiteringEnabled.AutoSize = true;
            this.chkLoiteringEnabled.Location = new System.Drawing.Point(3, 3);
            this.chkLoiteringEnabled.Name = "chkLoiteringEnabled";
            this.chkLoiteringEnabled.Size = new System.Drawing.Size(72, 19);
            this.chkLoiteringEnabled.TabIndex = 13;
            this.chkLoiteringEnabled.Text = "Enabled";
            this.chkLoiteringEnabled.UseVisualStyleBackColor = true;
            this.chkLoiteringEnabled.CheckedChanged += new System.EventHandler(this.chkLoiteringEnabled_CheckedChanged);
            // 
            // nudLoiteringSeconds
            // 
            this.nudLoiteringSeconds.Location = new System.Drawing.Point(122, 21);
            this.nudLoiteringSeconds.Maximum = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.nudLoiteringSeconds.Minimum = new decimal(new int[] {
            3,
            0,
            0,
            0});
            this.nudLoiteringSeconds.Name = "nudLoiteringSeconds";
            this.nudLoiteringSeconds.Size = new System.Drawing.Size(70, 21);
            this.nudLoiteringSeconds.TabIndex = 12;
            this.nudLoiteringSeconds.Value = new decimal(new int[] {
            5,
            0,
            0,
            0});
            this.nudLoiteringSeconds.ValueChanged += new System.EventHandler(this.nudLoiteringSeconds_ValueChanged);
            // 
            // lblLoiteringSeconds
            // 
            this.lblLoiteringSeconds.AutoSize = true;
            this.lblLoiteringSeconds.Location = new System.Drawing.Point(94, 5);
            this.lblLoiteringSeconds.Name = "lblLoiteringSeconds";
            this.lblLoiteringSeconds.Size = new System.Drawing.Size(56, 15);
            this.lblLoiteringSeconds.TabIndex = 11;
            this.lblLoiteringSeconds.Text = "Seconds";
            // 
            // lblLoiteringSensitivityValue
            // 
            this.lblLoiteringSensitivityValue.AutoSize = true;
            this.lblLoiteringSensitivityValue.Location = new System.Drawing.Point(204, 26);
            this.lblLoiteringSensitivityValue.Name = "lblLoiteringSensitivityValue";
            this.lblLoiteringSensitivityValue.Size = new System.Drawing.Size(22, 15);
            this.lblLoiteringSensitivityValue.TabIndex = 10;
            this.lblLoiteringSensitivityValue.Text = "(3)";
            // 
            // lblLoiteringSensitivity
            // 
            this.lblLoiteringSensitivity.AutoSize = true;
            this.lblLoiteringSensitivity.Location = new System.Drawing.Point(204, 5);
            this.lblLoiteringSensitivity.Name = "lblLoiteringSensitivity";
            this.lblLoiteringSensitivity.Size = new System.Drawing.Size(64, 15);
            this.lblLoiteringSensitivity.TabIndex = 9;
            this.lblLoiteringSensitivity.Text = "Sensitivity:";
            // 
            // hsbLoiteringSensitivity
            // 
            this.hsbLoiteringSensitivity.LargeChange = 1;
            this.hsbLoiteringSensitivity.Location = new System.Drawing.Point(235, 26);
            this.hsbLoiteringSensitivity.Maximum = 5;
            this.hsbLoiteringSensitivity.Minimum = 1;
            this.hsbLoiteringSensitivity.Name = "hsbLoiteringSensitivity";
            this.hsbLoiteringSensitivity.Size = new System.Drawing.Size(149, 16);
            this.hsbLoiteringSensitivity.TabIndex = 8;
            this.hsbLoiteringSensitivity.Value = 3;
            this.hsbLoiteringSensitivity.ValueChanged += new System.EventHandler(this.hsbLoiteringSensitivity_ValueChanged);
            this.hsbLoiteringSensitivity.Scroll += new System.Windows.Forms.ScrollEventHandler(this.hsbLoiteringSensitivity_Scroll);
            // 
            // tpOccupied
            // 
            this.tpOccupied.Controls.Add(this.tlpOccupiedROISettings);
            this.tpOccupied.Location = new System.Drawing.Point(4, 27);
            this.tpOccupied.Name = "tpOccupied";
            this.tpOccupied.Padding = new System.Windows.Forms.Padding(3);
            this.tpOccupied.Size = new System.Drawing.Size(546, 138);
            this.tpOccupied.TabIndex = 8;
            this.tpOccupied.Text = "Occupied";
            this.tpOccupied.UseVisualStyleBackColor = true;
            // 
            // tlpOccupiedROISettings
            // 
            this.tlpOccupiedROISettings.ColumnCount = 6;
            this.tlpOccupiedROISettings.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpOccupiedROISettings.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpOccupiedROISettings.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpOccupiedROISettings.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpOccupiedROISettings.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpOccupiedROISettings.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpOccupiedROISettings.Controls.Add(this.chkOccupiedEnabled, 0, 0);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedROIName, 1, 0);
            this.tlpOccupiedROISettings.Controls.Add(this.txtOccupiedROIName, 2, 0);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedThreshold, 0, 2);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedThresholdValue, 1, 2);
            this.tlpOccupiedROISettings.Controls.Add(this.hsbOccupiedThreshold, 2, 2);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedFilter, 3, 2);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedFilterValue, 4, 2);
            this.tlpOccupiedROISettings.Controls.Add(this.hsbOccupiedFilter, 5, 2);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedCurrent, 3, 0);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedCurrentValue, 5, 0);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedComplex, 0, 3);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedComplexValue, 1, 3);
            this.tlpOccupiedROISettings.Controls.Add(this.hsbOccupiedComplex, 2, 3);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedCarFront, 0, 4);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedLicensePlate, 0, 5);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedWheel, 0, 6);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedBackground, 0, 7);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedCarFrontValue, 1, 4);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedLicensePlateValue, 1, 5);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedWheelValue, 1, 6);
            this.tlpOccupiedROISettings.Controls.Add(this.lblOccupiedBackgroundValue, 1, 7);
            this.tlpOccupiedROISettings.Controls.Add(this.hsbOccupiedCarFront, 2, 4);
            this.tlpOccupiedROISettings.Controls.Add(this.hsbOccupiedLicensePlate, 2, 5);
            this.tlpOccupiedROISettings.Controls.Add(this.hsbOccupiedWheel, 2, 6);
            this.tlpOccupiedROISettings.Controls.Add(this.hsbOccupiedBackground, 2, 7);
            this.tlpOccupiedROISettings.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tlpOccupiedROISettings.Location = new System.Drawing.Point(3, 3);
            this.tlpOccupiedROISettings.Name = "tlpOccupiedROISettings";
            this.tlpOccupiedROISettings.RowCount = 9;
            this.tlpOccupiedROISettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpOccupiedROISettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpOccupiedROISettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpOccupiedROISettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpOccupiedROISettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpOccupiedROISettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpOccupiedROISettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpOccupiedROISettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpOccupiedROISettings.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpOccupiedROISettings.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tlpOccupiedROISettings.Size = new System.Drawing.Size(540, 132);
            this.tlpOccupiedROISettings.TabIndex = 12;
            // 
            // chkOccupiedEnabled
            // 
            this.chkOccupiedEnabled.AutoSize = true;
            this.chkOccupiedEnabled.Location = new System.Drawing.Point(3, 3);
            this.chkOccupiedEnabled.Name = "chkOccupiedEnabled";
            this.chkOccupiedEnabled.Size = new System.Drawing.Size(72, 19);
            this.chkOccupiedEnabled.TabIndex = 7;
            this.chkOccupiedEnabled.Text = "Enabled";
            this.chkOccupiedEnabled.UseVisualStyleBackColor = true;
            this.chkOccupiedEnabled.CheckedChanged += new System.EventHandler(this.chkOccupiedEnabled_CheckedChanged);
            // 
            // lblOccupiedROIName
            // 
            this.lblOccupiedROIName.AutoSize = true;
            this.lblOccupiedROIName.Dock = System.Windows.Forms.DockStyle.Right;
            this.lblOccupiedROIName.Location = new System.Drawing.Point(94, 0);
            this.lblOccupiedROIName.Name = "lblOccupiedROIName";
            this.lblOccupiedROIName.Size = new System.Drawing.Size(44, 27);
            this.lblOccupiedROIName.TabIndex = 12;
            this.lblOccupiedROIName.Text = "Name:";
            // 
            // txtOccupiedROIName
            // 
            this.txtOccupiedROIName.Location = new System.Drawing.Point(144, 3);
            this.txtOccupiedROIName.MaxLength = 20;
            this.txtOccupiedROIName.Name = "txtOccupiedROIName";
            this.txtOccupiedROIName.Size = new System.Drawing.Size(146, 21);
            this.txtOccupiedROIName.TabIndex = 13;
            this.txtOccupiedROIName.TextChanged += new System.EventHandler(this.txtOccupiedROIName_TextChanged);
            // 
            // lblOccupiedThreshold
            // 
            this.lblOccupiedThreshold.AutoSize = true;
            this.lblOccupiedThreshold.Dock = System.Windows.Forms.DockStyle.Right;
            this.lblOccupiedThreshold.Location = new System.Drawing.Point(22, 27);
            this.lblOccupiedThreshold.Name = "lblOccupiedThreshold";
            this.lblOccupiedThreshold.Size = new System.Drawing.Size(66, 16);
            this.lblOccupiedThreshold.TabIndex = 5;
            this.lblOccupiedThreshold.Text = "Threshold:";
            // 
            // lblOccupiedThresholdValue
            // 
            this.lblOccupiedThresholdValue.Location = new System.Drawing.Point(94, 27);
            this.lblOccupiedThresholdValue.Name = "lblOccupiedThresholdValue";
            this.lblOccupiedThresholdValue.Size = new System.Drawing.Size(42, 16);
            this.lblOccupiedThresholdValue.TabIndex = 6;
            this.lblOccupiedThresholdValue.Text = "(70)";
            this.lblOccupiedThresholdValue.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // hsbOccupiedThreshold
            // 
            this.hsbOccupiedThreshold.Dock = System.Windows.Forms.DockStyle.Fill;
            this.hsbOccupiedThreshold.LargeChange = 1;
            this.hsbOccupiedThreshold.Location = new System.Drawing.Point(141, 27);
            this.hsbOccupiedThreshold.Maximum = 255;
            this.hsbOccupiedThreshold.Name = "hsbOccupiedThreshold";
            this.hsbOccupiedThreshold.Size = new System.Drawing.Size(152, 16);
            this.hsbOccupiedThreshold.TabIndex = 4;
            this.hsbOccupiedThreshold.Value = 70;
            this.hsbOccupiedThreshold.ValueChanged += new System.EventHandler(this.hsbOccupiedParameters_ValueChanged);
            this.hsbOccupiedThreshold.Scroll += new System.Windows.Forms.ScrollEventHandler(this.hsbOccupiedParameters_Scroll);
            // 
            // lblOccupiedFilter
            // 
            this.lblOccupiedFilter.AutoSize = true;
            this.lblOccupiedFilter.Dock = System.Windows.Forms.DockStyle.Right;
            this.lblOccupiedFilter.Location = new System.Drawing.Point(296, 27);
            this.lblOccupiedFilter.Name = "lblOccupiedFilter";
            this.lblOccupiedFilter.Size = new System.Drawing.Size(37, 16);
            this.lblOccupiedFilter.TabIndex = 10;
            this.lblOccupiedFilter.Text = "Filter:";
            // 
            // lblOccupiedFilterValue
            // 
            this.lblOccupiedFilterValue.Location = new System.Drawing.Point(339, 27);
            this.lblOccupiedFilterValue.Name = "lblOccupiedFilterValue";
            this.lblOccupiedFilterValue.Size = new System.Drawing.Size(42, 16);
            this.lblOccupiedFilterValue.TabIndex = 6;
            this.lblOccupiedFilterValue.Text = "(0)";
            this.lblOccupiedFilterValue.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // hsbOccupiedFilter
            // 
            this.hsbOccupiedFilter.Dock = System.Windows.Forms.DockStyle.Fill;
            this.hsbOccupiedFilter.LargeChange = 1;
            this.hsbOccupiedFilter.Location = new System.Drawing.Point(384, 27);
            this.hsbOccupiedFilter.Maximum = 5;
            this.hsbOccupiedFilter.Name = "hsbOccupiedFilter";
            this.hsbOccupiedFilter.Size = new System.Drawing.Size(156, 16);
            this.hsbOccupiedFilter.TabIndex = 14;
            this.hsbOccupiedFilter.ValueChanged += new System.EventHandler(this.hsbOccupiedParameters_ValueChanged);
            this.hsbOccupiedFilter.Scroll += new System.Windows.Forms.ScrollEventHandler(this.hsbOccupiedParameters_Scroll);
            // 
            // lblOccupiedCurrent
            // 
            this.lblOccupiedCurrent.AutoSize = true;
            this.tlpOccupiedROISettings.SetColumnSpan(this.lblOccupiedCurrent, 2);
            this.lblOccupiedCurrent.Location = new System.Drawing.Point(296, 0);
            this.lblOccupiedCurrent.Name = "lblOccupiedCurrent";
            this.lblOccupiedCurrent.Size = new System.Drawing.Size(84, 15);
            this.lblOccupiedCurrent.TabIndex = 8;
            this.lblOccupiedCurrent.Text = "Current Value:";
            // 
            // lblOccupiedCurrentValue
            // 
            this.lblOccupiedCurrentValue.AutoSize = true;
            this.lblOccupiedCurrentValue.Location = new System.Drawing.Point(387, 0);
            this.lblOccupiedCurrentValue.Name = "lblOccupiedCurrentValue";
            this.lblOccupiedCurrentValue.Size = new System.Drawing.Size(22, 15);
            this.lblOccupiedCurrentValue.TabIndex = 9;
            this.lblOccupiedCurrentValue.Text = "(0)";
            // 
            // lblOccupiedComplex
            // 
            this.lblOccupiedComplex.AutoSize = true;
            this.lblOccupiedComplex.Dock = System.Windows.Forms.DockStyle.Right;
            this.lblOccupiedComplex.Location = new System.Drawing.Point(29, 43);
            this.lblOccupiedComplex.Name = "lblOccupiedComplex";
            this.lblOccupiedComplex.Size = new System.Drawing.Size(59, 16);
            this.lblOccupiedComplex.TabIndex = 5;
            this.lblOccupiedComplex.Text = "Complex:";
            // 
            // lblOccupiedComplexValue
            // 
            this.lblOccupiedComplexValue.Location = new System.Drawing.Point(94, 43);
            this.lblOccupiedComplexValue.Name = "lblOccupiedComplexValue";
            this.lblOccupiedComplexValue.Size = new System.Drawing.Size(42, 16);
            this.lblOccupiedComplexValue.TabIndex = 6;
            this.lblOccupiedComplexValue.Text = "(100)";
            this.lblOccupiedComplexValue.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // hsbOccupiedComplex
            // 
            this.hsbOccupiedComplex.Dock = System.Windows.Forms.DockStyle.Fill;
            this.hsbOccupiedComplex.LargeChange = 1;
            this.hsbOccupiedComplex.Location = new System.Drawing.Point(141, 43);
            this.hsbOccupiedComplex.Name = "hsbOccupiedComplex";
            this.hsbOccupiedComplex.Size = new System.Drawing.Size(152, 16);
            this.hsbOccupiedComplex.TabIndex = 4;
            this.hsbOccupiedComplex.Value = 100;
            this.hsbOccupiedComplex.ValueChanged += new System.EventHandler(this.hsbOccupiedParameters_ValueChanged);
            this.hsbOccupiedComplex.Scroll += new System.Windows.Forms.ScrollEventHandler(this.hsbOccupiedParameters_Scroll);
            // 
            // lblOccupiedCarFront
            // 
            this.lblOccupiedCarFront.AutoSize = true;
            this.lblOccupiedCarFront.Dock = System.Windows.Forms.DockStyle.Right;
            this.lblOccupiedCarFront.Location = new System.Drawing.Point(31, 59);
            this.lblOccupiedCarFront.Name = "lblOccupiedCarFront";
            this.lblOccupiedCarFront.Size = new System.Drawing.Size(57, 16);
            this.lblOccupiedCarFront.TabIndex = 5;
            this.lblOccupiedCarFront.Text = "Car front:";
            // 
            // lblOccupiedLicensePlate
            // 
            this.lblOccupiedLicensePlate.AutoSize = true;
            this.lblOccupiedLicensePlate.Dock = System.Windows.Forms.DockStyle.Right;
            this.lblOccupiedLicensePlate.Location = new System.Drawing.Point(3, 75);
            this.lblOccupiedLicensePlate.Name = "lblOccupiedLicensePlate";
            this.lblOccupiedLicensePlate.Size = new System.Drawing.Size(85, 16);
            this.lblOccupiedLicensePlate.TabIndex = 5;
            this.lblOccupiedLicensePlate.Text = "License Plate:";
            // 
            // lblOccupiedWheel
            // 
            this.lblOccupiedWheel.AutoSize = true;
            this.lblOccupiedWheel.Dock = System.Windows.Forms.DockStyle.Right;
            this.lblOccupiedWheel.Location = new System.Drawing.Point(43, 91);
            this.lblOccupiedWheel.Name = "lblOccupiedWheel";
            this.lblOccupiedWheel.Size = new System.Drawing.Size(45, 16);
            this.lblOccupiedWheel.TabIndex = 5;
            this.lblOccupiedWheel.Text = "Wheel:";
            // 
            // lblOccupiedBackground
            // 
            this.lblOccupiedBackground.AutoSize = true;
            this.lblOccupiedBackground.Dock = System.Windows.Forms.DockStyle.Right;
            this.lblOccupiedBackground.Location = new System.Drawing.Point(12, 107);
            this.lblOccupiedBackground.Name = "lblOccupiedBackground";
            this.lblOccupiedBackground.Size = new System.Drawing.Size(76, 16);
            this.lblOccupiedBackground.TabIndex = 5;
            this.lblOccupiedBackground.Text = "Background:";
            // 
            // lblOccupiedCarFrontValue
            // 
            this.lblOccupiedCarFrontValue.Location = new System.Drawing.Point(94, 59);
            this.lblOccupiedCarFrontValue.Name = "lblOccupiedCarFrontValue";
            this.lblOccupiedCarFrontValue.Size = new System.Drawing.Size(42, 16);
            this.lblOccupiedCarFrontValue.TabIndex = 6;
            this.lblOccupiedCarFrontValue.Text = "(70)";
            this.lblOccupiedCarFrontValue.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblOccupiedLicensePlateValue
            // 
            this.lblOccupiedLicensePlateValue.Location = new System.Drawing.Point(94, 75);
            this.lblOccupiedLicensePlateValue.Name = "lblOccupiedLicensePlateValue";
            this.lblOccupiedLicensePlateValue.Size = new System.Drawing.Size(42, 16);
            this.lblOccupiedLicensePlateValue.TabIndex = 6;
            this.lblOccupiedLicensePlateValue.Text = "(85)";
            this.lblOccupiedLicensePlateValue.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblOccupiedWheelValue
            // 
            this.lblOccupiedWheelValue.Location = new System.Drawing.Point(94, 91);
            this.lblOccupiedWheelValue.Name = "lblOccupiedWheelValue";
            this.lblOccupiedWheelValue.Size = new System.Drawing.Size(42, 16);
            this.lblOccupiedWheelValue.TabIndex = 6;
            this.lblOccupiedWheelValue.Text = "(0)";
            this.lblOccupiedWheelValue.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblOccupiedBackgroundValue
            // 
            this.lblOccupiedBackgroundValue.Location = new System.Drawing.Point(94, 107);
            this.lblOccupiedBackgroundValue.Name = "lblOccupiedBackgroundValue";
            this.lblOccupiedBackgroundValue.Size = new System.Drawing.Size(42, 16);
            this.lblOccupiedBackgroundValue.TabIndex = 6;
            this.lblOccupiedBackgroundValue.Text = "(0)";
            this.lblOccupiedBackgroundValue.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // hsbOccupiedCarFront
            // 
            this.hsbOccupiedCarFront.Dock = System.Windows.Forms.DockStyle.Fill;
            this.hsbOccupiedCarFront.LargeChange = 1;
            this.hsbOccupiedCarFront.Location = new System.Drawing.Point(141, 59);
            this.hsbOccupiedCarFront.Name = "hsbOccupiedCarFront";
            this.hsbOccupiedCarFront.Size = new System.Drawing.Size(152, 16);
            this.hsbOccupiedCarFront.TabIndex = 4;
            this.hsbOccupiedCarFront.Value = 70;
            this.hsbOccupiedCarFront.ValueChanged += new System.EventHandler(this.hsbOccupiedParameters_ValueChanged);
            this.hsbOccupiedCarFront.Scroll += new System.Windows.Forms.ScrollEventHandler(this.hsbOccupiedParameters_Scroll);
            // 
            // hsbOccupiedLicensePlate
            // 
            this.hsbOccupiedLicensePlate.Dock = System.Windows.Forms.DockStyle.Fill;
            this.hsbOccupiedLicensePlate.LargeChange = 1;
            this.hsbOccupiedLicensePlate.Location = new System.Drawing.Point(141, 75);
            this.hsbOccupiedLicensePlate.Name = "hsbOccupiedLicensePlate";
            this.hsbOccupiedLicensePlate.Size = new System.Drawing.Size(152, 16);
            this.hsbOccupiedLicensePlate.TabIndex = 4;
            this.hsbOccupiedLicensePlate.Value = 85;
            this.hsbOccupiedLicensePlate.ValueChanged += new System.EventHandler(this.hsbOccupiedParameters_ValueChanged);
            this.hsbOccupiedLicensePlate.Scroll += new System.Windows.Forms.ScrollEventHandler(this.hsbOccupiedParameters_Scroll);
            // 
            // hsbOccupiedWheel
            // 
            this.hsbOccupiedWheel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.hsbOccupiedWheel.LargeChange = 1;
            this.hsbOccupiedWheel.Location = new System.Drawing.Point(141, 91);
            this.hsbOccupiedWheel.Name = "hsbOccupiedWheel";
            this.hsbOccupiedWheel.Size = new System.Drawing.Size(152, 16);
            this.hsbOccupiedWheel.TabIndex = 4;
            this.hsbOccupiedWheel.ValueChanged += new System.EventHandler(this.hsbOccupiedParameters_ValueChanged);
            this.hsbOccupiedWheel.Scroll += new System.Windows.Forms.ScrollEventHandler(this.hsbOccupiedParameters_Scroll);
            // 
            // hsbOccupiedBackground
            // 
            this.hsbOccupiedBackground.Dock = System.Windows.Forms.DockStyle.Fill;
            this.hsbOccupiedBackground.LargeChange = 1;
            this.hsbOccupiedBackground.Location = new System.Drawing.Point(141, 107);
            this.hsbOccupiedBackground.Name = "hsbOccupiedBackground";
            this.hsbOccupiedBackground.Size = new System.Drawing.Size(152, 16);
            this.hsbOccupiedBackground.TabIndex = 4;
            this.hsbOccupiedBackground.ValueChanged += new System.EventHandler(this.hsbOccupiedParameters_ValueChanged);
            this.hsbOccupiedBackground.Scroll += new System.Windows.Forms.ScrollEventHandler(this.hsbOccupiedParameters_Scroll);
            // 
            // tlpROI
            // 
            this.tlpROI.ColumnCount = 1;
            this.tlpROI.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpROI.Controls.Add(this.lblROI, 0, 0);
            this.tlpROI.Controls.Add(this.lstROI, 0, 1);
            this.tlpROI.Controls.Add(this.btnClearPoints, 0, 2);
            this.tlpROI.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tlpROI.Location = new System.Drawing.Point(4, 40);
            this.tlpROI.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.tlpROI.Name = "tlpROI";
            this.tlpROI.RowCount = 3;
            this.tlpROI.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tlpROI.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpROI.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48F));
            this.tlpROI.Size = new System.Drawing.Size(72, 360);
            this.tlpROI.TabIndex = 10;
            // 
            // lblROI
            // 
            this.lblROI.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblROI.Location = new System.Drawing.Point(3, 0);
            this.lblROI.Name = "lblROI";
            this.lblROI.Size = new System.Drawing.Size(66, 20);
            this.lblROI.TabIndex = 0;
            this.lblROI.Text = "ROI";
            this.lblROI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lstROI
            // 
            this.lstROI.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lstROI.FormattingEnabled = true;
            this.lstROI.ItemHeight = 15;
            this.lstROI.Location = new System.Drawing.Point(3, 23);
            this.lstROI.Name = "lstROI";
            this.lstROI.Size = new System.Drawing.Size(66, 274);
            this.lstROI.TabIndex = 1;
            this.lstROI.SelectedIndexChanged += new System.EventHandler(this.lstROI_SelectedIndexChanged);
            // 
            // btnClearPoints
            // 
            this.btnClearPoints.Dock = System.Windows.Forms.DockStyle.Fill;
            this.btnClearPoints.Location = new System.Drawing.Point(3, 315);
            this.btnClearPoints.Name = "btnClearPoints";
            this.btnClearPoints.Size = new System.Drawing.Size(66, 42);
            this.btnClearPoints.TabIndex = 2;
            this.btnClearPoints.Text = "Clear Points";
            this.btnClearPoints.UseVisualStyleBackColor = true;
            this.btnClearPoints.Click += new System.EventHandler(this.btnClearPoints_Click);
            // 
            // pnlCurDetection
            // 
            this.tlpMain.SetColumnSpan(this.pnlCurDetection, 2);
            this.pnlCurDetection.Controls.Add(this.cboCurrentDetection);
            this.pnlCurDetection.Controls.Add(this.lblCurrentDetection);
            this.pnlCurDetection.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlCurDetection.Location = new System.Drawing.Point(2, 10);
            this.pnlCurDetection.Margin = new System.Windows.Forms.Padding(2);
            this.pnlCurDetection.Name = "pnlCurDetection";
            this.pnlCurDetection.Size = new System.Drawing.Size(556, 28);
            this.pnlCurDetection.TabIndex = 11;
            // 
            // cboCurrentDetection
            // 
            this.cboCurrentDetection.Dock = System.Windows.Forms.DockStyle.Left;
            this.cboCurrentDetection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboCurrentDetection.Font = new System.Drawing.Font("Arial", 12F);
            this.cboCurrentDetection.FormattingEnabled = true;
            this.cboCurrentDetection.Location = new System.Drawing.Point(138, 0);
            this.cboCurrentDetection.Name = "cboCurrentDetection";
            this.cboCurrentDetection.Size = new System.Drawing.Size(258, 26);
            this.cboCurrentDetection.TabIndex = 1;
            this.cboCurrentDetection.SelectedIndexChanged += new System.EventHandler(this.cboCurrentDetection_SelectedIndexChanged);
            // 
            // lblCurrentDetection
            // 
            this.lblCurrentDetection.AutoSize = true;
            this.lblCurrentDetection.Dock = System.Windows.Forms.DockStyle.Left;
            this.lblCurrentDetection.Font = new System.Drawing.Font("Arial", 12F);
            this.lblCurrentDetection.Location = new System.Drawing.Point(0, 0);
            this.lblCurrentDetection.Name = "lblCurrentDetection";
            this.lblCurrentDetection.Size = new System.Drawing.Size(138, 18);
            this.lblCurrentDetection.TabIndex = 0;
            this.lblCurrentDetection.Text = "Current Detection :";
            // 
            // tlpButton
            // 
            this.tlpButton.ColumnCount = 4;
            this.tlpMain.SetColumnSpan(this.tlpButton, 6);
            this.tlpButton.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpButton.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 64F));
            this.tlpButton.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 64F));
            this.tlpButton.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 64F));
            this.tlpButton.Controls.Add(this.btnApply, 1, 0);
            this.tlpButton.Controls.Add(this.btnCancel, 3, 0);
            this.tlpButton.Controls.Add(this.btnOK, 2, 0);
            this.tlpButton.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tlpButton.Location = new System.Drawing.Point(3, 646);
            this.tlpButton.Name = "tlpButton";
            this.tlpButton.RowCount = 1;
            this.tlpButton.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpButton.Size = new System.Drawing.Size(1110, 26);
            this.tlpButton.TabIndex = 12;
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.btnCancel.Location = new System.Drawing.Point(1046, 0);
            this.btnCancel.Margin = new System.Windows.Forms.Padding(0);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(64, 26);
            this.btnCancel.TabIndex = 0;
            this.btnCancel.Text = "&Cancel";
            this.btnCancel.UseVisualStyleBackColor = true;
            // 
            // btnOK
            // 
            this.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.btnOK.Dock = System.Windows.Forms.DockStyle.Fill;
            this.btnOK.Location = new System.Drawing.Point(982, 0);
            this.btnOK.Margin = new System.Windows.Forms.Padding(0);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(64, 26);
            this.btnOK.TabIndex = 0;
            this.btnOK.Text = "&OK";
            this.btnOK.UseVisualStyleBackColor = true;
            // 
            // gbCameraTampering
            // 
            this.tlpMain.SetColumnSpan(this.gbCameraTampering, 5);
            this.gbCameraTampering.Controls.Add(this.chkTamperingEnabled);
            this.gbCameraTampering.Controls.Add(this.lblCameraTamperingSensitivityValue);
            this.gbCameraTampering.Controls.Add(this.lblCameraTamperingSensitivity);
            this.gbCameraTampering.Controls.Add(this.hsbCameraTamperingSensitivity);
            this.gbCameraTampering.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gbCameraTampering.Location = new System.Drawing.Point(3, 582);
            this.gbCameraTampering.Name = "gbCameraTampering";
            this.gbCameraTampering.Size = new System.Drawing.Size(1110, 58);
            this.gbCameraTampering.TabIndex = 13;
            this.gbCameraTampering.TabStop = false;
            this.gbCameraTampering.Text = "Camera Tampering";
            // 
            // chkTamperingEnabled
            // 
            this.chkTamperingEnabled.AutoSize = true;
            this.chkTamperingEnabled.Dock = System.Windows.Forms.DockStyle.Left;
            this.chkTamperingEnabled.Location = new System.Drawing.Point(3, 17);
            this.chkTamperingEnabled.Name = "chkTamperingEnabled";
            this.chkTamperingEnabled.Size = new System.Drawing.Size(72, 38);
            this.chkTamperingEnabled.TabIndex = 0;
            this.chkTamperingEnabled.Text = "Enabled";
            this.chkTamperingEnabled.UseVisualStyleBackColor = true;
            this.chkTamperingEnabled.CheckedChanged += new System.EventHandler(this.chkTamperingEnabled_CheckedChanged);
            // 
            // lblCameraTamperingSensitivityValue
            // 
            this.lblCameraTamperingSensitivityValue.AutoSize = true;
            this.lblCameraTamperingSensitivityValue.Location = new System.Drawing.Point(177, 38);
            this.lblCameraTamperingSensitivityValue.Name = "lblCameraTamperingSensitivityValue";
            this.lblCameraTamperingSensitivityValue.Size = new System.Drawing.Size(22, 15);
            this.lblCameraTamperingSensitivityValue.TabIndex = 4;
            this.lblCameraTamperingSensitivityValue.Text = "(5)";
            // 
            // lblCameraTamperingSensitivity
            // 
            this.lblCameraTamperingSensitivity.AutoSize = true;
            this.lblCameraTamperingSensitivity.Location = new System.Drawing.Point(177, 17);
            this.lblCameraTamperingSensitivity.Name = "lblCameraTamperingSensitivity";
            this.lblCameraTamperingSensitivity.Size = new System.Drawing.Size(64, 15);
            this.lblCameraTamperingSensitivity.TabIndex = 3;
            this.lblCameraTamperingSensitivity.Text = "Sensitivity:";
            // 
            // hsbCameraTamperingSensitivity
            // 
            this.hsbCameraTamperingSensitivity.LargeChange = 1;
            this.hsbCameraTamperingSensitivity.Location = new System.Drawing.Point(208, 38);
            this.hsbCameraTamperingSensitivity.Maximum = 10;
            this.hsbCameraTamperingSensitivity.Minimum = 1;
            this.hsbCameraTamperingSensitivity.Name = "hsbCameraTamperingSensitivity";
            this.hsbCameraTamperingSensitivity.Size = new System.Drawing.Size(149, 16);
            this.hsbCameraTamperingSensitivity.TabIndex = 2;
            this.hsbCameraTamperingSensitivity.Value = 5;
            this.hsbCameraTamperingSensitivity.ValueChanged += new System.EventHandler(this.hsbCameraTamperingSensitivity_ValueChanged);
            this.hsbCameraTamperingSensitivity.Scroll += new System.Windows.Forms.ScrollEventHandler(this.hsbCameraTamperingSensitivity_Scroll);
            // 
            // lblLPRSettings
            // 
            this.lblLPRSettings.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.lblLPRSettings.AutoSize = true;
            this.lblLPRSettings.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold);
            this.lblLPRSettings.Location = new System.Drawing.Point(643, 14);
            this.lblLPRSettings.Name = "lblLPRSettings";
            this.lblLPRSettings.Size = new System.Drawing.Size(42, 19);
            this.lblLPRSettings.TabIndex = 16;
            this.lblLPRSettings.Text = "LPR";
            // 
            // tlpLPRROISettings
            // 
            this.tlpLPRROISettings.ColumnCount = 3;
            this.tlpLPRROISettings.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpLPRROISettings.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpLPRROISettings.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpLPRROISettings.Controls.Add(this.txtLPRROIName, 2, 0);
            this.tlpLPRROISettings.Controls.Add(this.lblLPRROIName, 1, 0);
            this.tlpLPRROISettings.Controls.Add(this.chkLPRROIEnabled, 0, 0);
            this.tlpLPRROISettings.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tlpLPRROISettings.Location = new System.Drawing.Point(643, 411);
            this.tlpLPRROISettings.Name = "tlpLPRROISettings";
            this.tlpLPRROISettings.RowCount = 1;
            this.tlpLPRROISettings.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpLPRROISettings.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tlpLPRROISettings.Size = new System.Drawing.Size(474, 165);
            this.tlpLPRROISettings.TabIndex = 17;
            // 
            // txtLPRROIName
            // 
            this.txtLPRROIName.Location = new System.Drawing.Point(131, 3);
            this.txtLPRROIName.MaxLength = 20;
            this.txtLPRROIName.Name = "txtLPRROIName";
            this.txtLPRROIName.Size = new System.Drawing.Size(146, 21);
            this.txtLPRROIName.TabIndex = 14;
            this.txtLPRROIName.Visible = false;
            this.txtLPRROIName.TextChanged += new System.EventHandler(this.txtLPRROIName_TextChanged);
            // 
            // lblLPRROIName
            // 
            this.lblLPRROIName.AutoSize = true;
            this.lblLPRROIName.Dock = System.Windows.Forms.DockStyle.Right;
            this.lblLPRROIName.Location = new System.Drawing.Point(81, 0);
            this.lblLPRROIName.Name = "lblLPRROIName";
            this.lblLPRROIName.Size = new System.Drawing.Size(44, 165);
            this.lblLPRROIName.TabIndex = 13;
            this.lblLPRROIName.Text = "Name:";
            this.lblLPRROIName.Visible = false;
            // 
            // chkLPRROIEnabled
            // 
            this.chkLPRROIEnabled.AutoSize = true;
            this.chkLPRROIEnabled.Location = new System.Drawing.Point(3, 3);
            this.chkLPRROIEnabled.Name = "chkLPRROIEnabled";
            this.chkLPRROIEnabled.Size = new System.Drawing.Size(72, 19);
            this.chkLPRROIEnabled.TabIndex = 1;
            this.chkLPRROIEnabled.Text = "Enabled";
            this.chkLPRROIEnabled.UseVisualStyleBackColor = true;
            this.chkLPRROIEnabled.CheckedChanged += new System.EventHandler(this.chkLPRROIEnabled_CheckedChanged);
            // 
            // btnApply
            // 
            this.btnApply.Dock = System.Windows.Forms.DockStyle.Fill;
            this.btnApply.Location = new System.Drawing.Point(918, 0);
            this.btnApply.Margin = new System.Windows.Forms.Padding(0);
            this.btnApply.Name = "btnApply";
            this.btnApply.Size = new System.Drawing.Size(64, 26);
            this.btnApply.TabIndex = 1;
            this.btnApply.Text = "&Apply";
            this.btnApply.UseVisualStyleBackColor = true;
            this.btnApply.Click += new System.EventHandler(this.btnApply_Click);
            // 
            // frmIVSSetup
            // 
            this.AcceptButton = this.btnOK;
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(1116, 675);
            this.ControlBox = false;
            this.Controls.Add(this.tlpMain);
            this.Font = new System.Drawing.Font("Arial", 9F);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmIVSSetup";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            this.Text = "IVS Setup";
            this.Resize += new System.EventHandler(this.frmIVSSetup_Resize);
            this.tlpMain.ResumeLayout(false);
            this.tlpMain.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picView1)).EndInit();
            this.pnlMainItems.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.picView)).EndInit();
            this.tabMainItems.ResumeLayout(false);
            this.tpDetectionZone.ResumeLayout(false);
            this.tpDetectionZone.PerformLayout();
            this.tpAbandon.ResumeLayout(false);
            this.tpAbandon.PerformLayout();
            this.tpRemoval.ResumeLayout(false);
            this.tpRemoval.PerformLayout();
            this.tpPeopleCounting.ResumeLayout(false);
            this.tpPeopleCounting.PerformLayout();
            this.tpFighting.ResumeLayout(false);
            this.tpFighting.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nudHumanHeight)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudAlarmInterval)).EndInit();
            this.tpFall.ResumeLayout(false);
            this.tpFall.PerformLayout();
            this.tpLoitering.ResumeLayout(false);
            this.tpLoitering.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nudLoiteringSeconds)).EndInit();
            this.tpOccupied.ResumeLayout(false);
            this.tlpOccupiedROISettings.ResumeLayout(false);
            this.tlpOccupiedROISettings.PerformLayout();
            this.tlpROI.ResumeLayout(false);
            this.pnlCurDetection.ResumeLayout(false);
            this.pnlCurDetection.PerformLayout();
            this.tlpButton.ResumeLayout(false);
            this.gbCameraTampering.ResumeLayout(false);
            this.gbCameraTampering.PerformLayout();
            this.tlpROI1.ResumeLayout(false);
            this.tlpLPRROISettings.ResumeLayout(false);
            this.tlpLPRROISettings.PerformLayout();
            this.ResumeLayout(false);

		}
		#endregion

        /// <summary>
        /// Exposed so the host can show preview images under the drawn regions.
        /// </summary>
        public PictureBox PicView
        {
            // The same box is the parent of the shape managers and the index label, so an image
            // set here sits under the drawn regions.
            get { return picView; }
        }

        public PictureBox PicView1
        {
            // The LPR preview, the parent of the LPR polygon manager and of _lblIndex1.
            get { return picView1; }
        }

        /// <summary>
        /// LPR settings live outside _IVSInfo and are looked up separately. Returns null for types
        /// this camera does not define.
        /// </summary>
        public CIVSSettings IVSSettings(IVSTypes ivsType)
        {
            if (ivsType == IVSTypes.LPR)
            {
                if (_LPR_IVS_Info == null)
                {
                    return null;
                }
                return _LPR_IVS_Info.ivsSet;
            }
            if (!_IVSInfo.ContainsKey(ivsType))
            {
                return null;
            }
            return _IVSInfo[ivsType].ivsSet;
        }

        /// <summary>
        /// Stores a clone so edits made in the dialog do not reach the caller's object. Assigning
        /// ivsSet resets changed. Null settings and unknown types are ignored.
        /// </summary>
        public void CloneIVSSettings(IVSTypes ivsType, CIVSSettings settings)
        {
            if (settings == null)
            {
                return;
            }
            if (ivsType == IVSTypes.LPR)
            {
                if (_LPR_IVS_Info == null)
                {
                    return;
                }
                // The ivsSet setter also redraws any live LPR manager from the clone and clears
                // changed.
                _LPR_IVS_Info.ivsSet = (CIVSSettings)settings.Clone();
                return;
            }
            if (!_IVSInfo.ContainsKey(ivsType))
            {
                return;
            }
            _IVSInfo[ivsType].ivsSet = (CIVSSettings)settings.Clone();

            // Camera tampering has no tab page that refreshes its controls, so its slider is set
            // here and must receive a value in 1..10. Setting Value raises ValueChanged (label
            // only), not Scroll, so the settings stay unchanged.
            if (ivsType == IVSTypes.CameraTampering)
            {
                hsbCameraTamperingSensitivity.Value = _IVSInfo[ivsType].ivsSet.cameraTamperingSensitivity;
            }
        }

		/// <summary>
		/// Reports the entry's changed flag. Types that have no entry, including LPR when it is not
		/// defined, report false.
		/// </summary>
		public bool SettingsChanged(IVSTypes ivsType)
		{
            if (ivsType == IVSTypes.LPR)
            {
                if (_LPR_IVS_Info == null)
                {
                    return false;
                }
                return _LPR_IVS_Info.changed;
            }
            if (!_IVSInfo.ContainsKey(ivsType))
			{
				return false;
			}
			return _IVSInfo[ivsType].changed;
		}

        /// <summary>
        /// Entry for the selected tab page; null when the tab is not mapped or its type is not
        /// defined. LPR and camera tampering have no page and are never current.
        /// </summary>
        private CIVSInfo _curIVSInfo
        {
            get 
            {
                if (!(_pageMap.ContainsKey(tabMainItems.SelectedTab)))
				{
					return null;
				}
                if (!(_IVSInfo.ContainsKey(_pageMap[tabMainItems.SelectedTab])))
                {
                    return null;
                }
                return _IVSInfo[_pageMap[tabMainItems.SelectedTab]]; 
            }
        }

        CIVSInfo _LPR_IVSInfo
        {
            get { return _IVSInfo[IVSTypes.LPR]; }
        }

		/// <summary>
		/// The working copy that the combo box and the tampering checkbox edit in place.
		/// </summary>
		public CIVSCurrentDetections CurrentDetections
		{
			get { return _curDetections; }
		}

		/// <summary>
		/// Copied so the dialog can edit freely. Also refreshes the tampering box and the combo
		/// selection, which can raise cboCurrentDetection_SelectedIndexChanged.
		/// </summary>
		public void CloneCurrentDetections(CIVSCurrentDetections value)
		{
			_curDetections = (CIVSCurrentDetections)value.Clone();
			InitCurrentDetections();
		}

		public bool CurDetectionsChanged
		{
			get { return _curDetectionsChanged; }
		}

		/// <summary>
		/// Raised while an occupied-road region is being loaded; the host answers by calling
		/// UpdateCurrentValue.
		/// </summary>
		public event EventHandler RequiringOccupiedCurrentValue;
        /// <summary>
        /// Raised by the Apply button with EventArgs.Empty.
        /// </summary>
        public event EventHandler ApplySettings;

        /// <summary>
        /// Defaults to All, so shape captions appear once OnLoad calls UpdateShowIndexMode.
        /// </summary>
        private ShowIndexModes _showIndexModes = ShowIndexModes.All;
        public ShowIndexModes showIndexMode
        {
            get
            {
                return _showIndexModes;
            }
            set
            {
                // Stored first because UpdateShowIndexMode and UpdateIndexLabel read the field.
                _showIndexModes = value;
                UpdateShowIndexMode();
            }
        }

        /// <summary>
        /// Applies the index mode to both previews: the large label only in Current mode, shape
        /// names only in All mode.
        /// </summary>
        private void UpdateShowIndexMode()
        {
            // A list with no selection passes -1, which hides that preview's label.
            UpdateIndexLabel(_lblIndex, lstROI.SelectedIndex);
            UpdateIndexLabel(_lblIndex1, lstROI1.SelectedIndex);
            // Only the current entry and LPR get their showName set; other entries keep their
            // earlier value.
            if (_curIVSInfo != null)
            {
                _curIVSInfo.showName = (_showIndexModes == ShowIndexModes.All);
            }
            if (_LPR_IVS_Info != null)
            {
                _LPR_IVS_Info.showName = (_showIndexModes == ShowIndexModes.All);
            }
        }

		public frmIVSSetup (Dictionary<IVSTypes, CIVSDefinations> defMap)
		{
			// Stored first because every Init step below reads the definitions.
			definations = defMap;
			InitializeComponent();


			// Fixed size mode with a 1-pixel item height hides the tab headers. Pages are switched
			// only through the radio buttons.
			tabMainItems.SizeMode = TabSizeMode.Fixed;
            tabMainItems.ItemSize = new Size(0, 1);
			
			// 由definations的設定來初始化
			InitSupportDetections();
			// Must follow InitSupportDetections, which fills the combo that FindStringExact
			// searches.
			InitCurrentDetections();
            // The page map must exist before InitIVSInfo checks the first radio button. That check
            // switches tabs, and tabMainItems_Selected reads _curIVSInfo.
            InitPageMap();
			// Runs after InitSupportDetections, which sets _enableLPRSettings; this method uses
			// that flag to create the LPR entry.
			InitIVSInfo();

            // The labels are parented to the previews and stay hidden until a selection in Current
            // mode shows them.
            InitIndexLabel(ref _lblIndex, picView);
            InitIndexLabel(ref _lblIndex1, picView1);
		}

        /// <summary>
        /// A red label parented to the preview, hidden until UpdateIndexLabel gives it a
        /// text-shaped region. It needs its parent in place before UpdateIndexLabel, which sizes
        /// the label from Parent.ClientSize.
        /// </summary>
        private void InitIndexLabel(ref Label label, PictureBox parentPic)
        {
            label = new Label();
            // AutoSize is off so SetBounds in UpdateIndexLabel can stretch the label over the
            // whole preview.
            label.AutoSize = false;
            label.Margin = new Padding(0);
            label.Text = string.Empty;
            // The red back colour is what appears inside the outline once Region clips the label.
            label.BackColor = System.Drawing.Color.Red;
            label.Visible = false;
            parentPic.Controls.Add(label);
            // Placed behind the other child controls of the picture box.
            label.SendToBack();
        }

        /// <summary>
        /// Draws the 1-based index as an outline. The label covers the whole preview, but its
        /// Region is the widened glyph path, so only the outline is painted and receives clicks.
        /// The label is hidden for a negative index or for any mode other than Current.
        /// </summary>
        private void UpdateIndexLabel(Label label, int index)
        {
            if (index < 0 || _showIndexModes != ShowIndexModes.Current)
            {
                label.Visible = false;
                return;
            }
            // Index 0 is shown as "1".
            var str = (index + 1).ToString();
            //prepare graphics path
            if (label.Region != null)
            {
                // The previous region is disposed before it is replaced on every redraw.
                label.Region.Dispose();
            }
            // Covers the full client area so the centring offsets below are measured against the
            // preview.
            label.SetBounds(0, 0, label.Parent.ClientSize.Width, label.Parent.ClientSize.Height);
            GraphicsPath gPath = new GraphicsPath();
            float size;
            Pen fatPen;
            Matrix translateMatrix;
            try			
            {
                // Glyph size is three quarters of the shorter side. On a 480x360 preview that is
                // 270, centred by an offset of (105, 45).
                size = Math.Min(label.Width, label.Height) * 0.75f;
                // Style 0 is regular. The string starts at the origin and is moved to the centre
                // by the matrix below.
                gPath.AddString(str, new FontFamily("arial"), 0, size, Point.Empty, StringFormat.GenericDefault);
                fatPen = new Pen(Color.Red, 1f);

                translateMatrix = new Matrix();
                try
                {
                    translateMatrix.Translate((label.Width - size) / 2f, (label.Height - size) / 2f);
                    // Widening with a 1-pixel pen turns the filled glyph into its outline, shifted
                    // to the centre by the matrix.
                    gPath.Widen(fatPen, translateMatrix, 1f);
                }
                finally
                {
                    if (fatPen != null) fatPen.Dispose();
                    if (translateMatrix != null) translateMatrix.Dispose();
                }

                // The old Region was disposed above, so each call leaves only one live region on
                // the label.
                label.Region = new Region(gPath);
            }
            finally
            {
                if (gPath != null) gPath.Dispose();
            }
            label.Visible = true;
        }

        private void Init_LPRSettings()
        {
            // The manager is created first because CheckMaxROICount ends by pushing the list
            // selection into it.
            CheckPolygon_LPR();
            CheckMaxROICount(_LPR_IVS_Info, tlpROI1, lstROI1);
            // Loads the selected LPR region into the LPR controls; it does nothing while lstROI1
            // has no selection.
            UpdateROIParameters_LPR();
        }

		/// <summary>
		/// Builds the shape managers for the current page and for LPR, then applies the index mode
		/// so both previews start out consistent.
		/// </summary>
		protected override void OnLoad(EventArgs e)
		{
			// Raises the Load event before the previews are set up.
			base.OnLoad (e);
			// Repeats what tabMainItems_Selected does, so the current page is set up even if no
			// tab switch happened after construction.
			CheckPolygon();
			CheckMaxROICount(_curIVSInfo, tlpROI, lstROI);
			UpdateROIParameters();
            Init_LPRSettings();

            UpdateShowIndexMode();
		}

        /// <summary>
        /// Windows message for a left double click in the non-client area, such as the caption bar.
        /// </summary>
        const int WM_NCLBUTTONDBLCLK = 0x00A3;

        protected override void WndProc(ref Message m)
        {
            // Swallow double clicks on the title bar.
            if (m.Msg == WM_NCLBUTTONDBLCLK)
            {
                // Returning before base.WndProc keeps the default handling from ever seeing the
                // message.
                m.Result = IntPtr.Zero;
                return;
            }

            base.WndProc(ref m);
        }

		/// <summary>
		/// Maps each tab page to its detection type. Types without a page (LPR, camera tampering)
		/// are absent, which is what makes _curIVSInfo null for them.
		/// </summary>
		private void InitPageMap()
		{
			_pageMap = new Dictionary<TabPage,IVSTypes>();
			_pageMap.Add(tpDetectionZone, IVSTypes.DetectionZone);
			_pageMap.Add(tpAbandon, IVSTypes.AbandonedObject);
			_pageMap.Add(tpRemoval, IVSTypes.RemovableObject);
			_pageMap.Add(tpPeopleCounting, IVSTypes.PeopleCounting);
			_pageMap.Add(tpFighting, IVSTypes.Fighting);
			_pageMap.Add(tpFall, IVSTypes.Fall);
			_pageMap.Add(tpLoitering, IVSTypes.Loitering);
			_pageMap.Add(tpOccupied, IVSTypes.OccupiedRoad);
		}

		/// <summary>
		/// Creates an empty selection when none was supplied. The first listed detection decides
		/// the combo entry. LPR is shown as OccupiedRoad when that type exists, because the combo
		/// omits LPR in that case. A name not found gives -1, which clears the combo selection.
		/// </summary>
		private void InitCurrentDetections()
		{
			if (_curDetections == null)
			{
				_curDetections = new CIVSCurrentDetections(0);
			}

			// Raises chkTamperingEnabled_CheckedChanged when the value differs. That handler can
			// mark the camera-tampering entry changed if its enabled flag disagrees with the copy.
			chkTamperingEnabled.Checked = _curDetections.cameraTamperingEnabled;

			if (_curDetections.currentDetections.Count > 0)
			{
                if (_curDetections.currentDetections[0] == IVSTypes.LPR)
                {
                    if (definations.ContainsKey(IVSTypes.OccupiedRoad))
                    {
                        // When the copy lists LPR and this moves the combo to OccupiedRoad, the
                        // handler rewrites the list to OccupiedRoad and sets
                        // _curDetectionsChanged.
                        cboCurrentDetection.SelectedIndex = cboCurrentDetection.FindStringExact(IVSTypes.OccupiedRoad.ToString());
                    }
                    else if (definations.ContainsKey(IVSTypes.LPR))
                    {
                        cboCurrentDetection.SelectedIndex = cboCurrentDetection.FindStringExact(IVSTypes.LPR.ToString());
                    }
                    else
                    {
                        // Neither type is defined, so the selection falls back to None.
                        cboCurrentDetection.SelectedIndex = 0;
                    }
                }
                else
                {
				    // The handler returns early on the -1 that FindStringExact gives for a missing
				    // name.
				    cboCurrentDetection.SelectedIndex = cboCurrentDetection.FindStringExact(_curDetections.currentDetections[0].ToString());
                }
			}
			else
			{
				// An empty list selects None, and the handler then disables region editing.
				cboCurrentDetection.SelectedIndex = 0;
			}
		}

        /// <summary>
        /// Set in InitSupportDetections when LPR is defined; InitIVSInfo reads it to create
        /// _LPR_IVS_Info.
        /// </summary>
        private bool _enableLPRSettings = false;
		/// <summary>
		/// Index 0 is always "None". Entries are enum names that are parsed back with Enum.Parse,
		/// so the text must match the IVSTypes name exactly. Camera tampering is never listed
		/// because it has its own checkbox.
		/// </summary>
		private void InitSupportDetections()
		{
			// Cleared first so a second call does not duplicate entries.
			cboCurrentDetection.Items.Clear();
			cboCurrentDetection.Items.Add("None");
			// Combo items follow the order in which the dictionary enumerates its keys.
			foreach (IVSTypes ivsType in definations.Keys)
			{
                switch (ivsType)
			    {
                    case IVSTypes.LPR:
                        // Set before the OccupiedRoad check so the LPR preview is enabled even
                        // when LPR has no entry of its own.
                        _enableLPRSettings = true;
                        if (definations.ContainsKey(IVSTypes.OccupiedRoad))
                        {
                            continue;
                        }
                        break;
					case  IVSTypes.CameraTampering:
						continue;
                }
                
                cboCurrentDetection.Items.Add(ivsType.ToString());
			}
		}

        /// <summary>
        /// Builds one entry per defined type. The first three buttons are hidden whatever is
        /// defined. The tampering row collapses to zero height when the camera lacks that type.
        /// </summary>
        private void InitIVSInfo()
        {
            rbDetectionZone.Visible = false;
            rbAbandon.Visible = false;
            rbRemoval.Visible = false;

            if (definations.ContainsKey(IVSTypes.CameraTampering))
            {
                gbCameraTampering.Visible = true;
                // Row 5 of tlpMain holds the tampering group; 64 matches its designer height.
                tlpMain.RowStyles[5].Height = 64;
            }
            else
            {
                gbCameraTampering.Visible = false;
                tlpMain.RowStyles[5].Height = 0;
            }
            if (_enableLPRSettings)
            {
                // LPR gets its own entry outside _IVSInfo, with no button or page.
                _LPR_IVS_Info = new CIVSInfo(IVSTypes.LPR, null, null, definations[IVSTypes.LPR]);
            }

            _IVSInfo = new Dictionary<IVSTypes, CIVSInfo>();
            if (definations.ContainsKey(IVSTypes.DetectionZone))
            {
                _IVSInfo.Add(IVSTypes.DetectionZone, new CIVSInfo(IVSTypes.DetectionZone, rbDetectionZone, tpDetectionZone, definations[IVSTypes.DetectionZone]));
            }

            if (definations.ContainsKey(IVSTypes.AbandonedObject))
            {
                _IVSInfo.Add(IVSTypes.AbandonedObject, new CIVSInfo(IVSTypes.AbandonedObject, rbAbandon, tpAbandon, definations[IVSTypes.AbandonedObject]));
            }

            if (definations.ContainsKey(IVSTypes.RemovableObject))
            {
                _IVSInfo.Add(IVSTypes.RemovableObject, new CIVSInfo(IVSTypes.RemovableObject, rbRemoval, tpRemoval, definations[IVSTypes.RemovableObject]));
            }

            if (definations.ContainsKey(IVSTypes.PeopleCounting))
            {
                _IVSInfo.Add(IVSTypes.PeopleCounting, new CIVSInfo(IVSTypes.PeopleCounting, rbPeopleCounting, tpPeopleCounting, definations[IVSTypes.PeopleCounting]));
            }

            if (definations.ContainsKey(IVSTypes.Fighting))
            {
                _IVSInfo.Add(IVSTypes.Fighting, new CIVSInfo(IVSTypes.Fighting, rbFighting, tpFighting, definations[IVSTypes.Fighting]));
            }

            if (definations.ContainsKey(IVSTypes.Fall))
            {
                _IVSInfo.Add(IVSTypes.Fall, new CIVSInfo(IVSTypes.Fall, rbFall, tpFall, definations[IVSTypes.Fall]));
            }

            if (definations.ContainsKey(IVSTypes.Loitering))
            {
                _IVSInfo.Add(IVSTypes.Loitering, new CIVSInfo(IVSTypes.Loitering, rbLoitering, tpLoitering, definations[IVSTypes.Loitering]));
            }

            if (definations.ContainsKey(IVSTypes.OccupiedRoad))
            {
                _IVSInfo.Add(IVSTypes.OccupiedRoad, new CIVSInfo(IVSTypes.OccupiedRoad, rbOccupied, tpOccupied, definations[IVSTypes.OccupiedRoad]));
            }
            if (definations.ContainsKey(IVSTypes.CameraTampering))
            {
                // Camera tampering has no button or page and is edited only through the tampering
                // group.
                _IVSInfo.Add(IVSTypes.CameraTampering, new CIVSInfo(IVSTypes.CameraTampering, null, null, definations[IVSTypes.CameraTampering]));
            }

            RadioButton firstSupported = null;
            // Entries without a button are skipped. The first entry with a button, in insertion
            // order, is checked, which switches to its tab.
            foreach (CIVSInfo ci in _IVSInfo.Values)
            {
                if (ci.button == null)
                {
                    continue;
                }
                ci.button.CheckedChanged += new EventHandler(rbMainItems_CheckChanged);
                if (firstSupported == null && definations.ContainsKey(ci.IVSType))
                {
                    firstSupported = ci.button;
                }
            }

            if (firstSupported == null)
            {
                // No page type is defined, so no button is checked and the tab stays as designed.
                return;
            }
            firstSupported.Checked = true;
        }

		/// <summary>
		/// The designer's initially checked button raises this handler before _IVSInfo exists,
		/// hence the null guard. Only the newly checked button acts.
		/// </summary>
		private void rbMainItems_CheckChanged(object sender, EventArgs e)
		{
			if (_IVSInfo == null)
			{
				return;
			}
			// The cast assumes only radio buttons are wired to this handler.
			RadioButton rb = (RadioButton)sender;
			if (!rb.Checked)
			{
				return;
			}
			foreach (CIVSInfo ci in _IVSInfo.Values)
			{
				// Entries are matched by button reference.
				if (!ci.button.Equals(rb))
				{
					continue;
				}
				// Setting SelectedTab to a different page raises tabMainItems_Selected, which
				// performs the page setup.
				tabMainItems.SelectedTab = ci.page;
				break;
			}
		}

		/// <summary>
		/// Every tab switch rebuilds the shape managers, then reloads the region list and the
		/// parameters for the new type.
		/// </summary>
		private void tabMainItems_Selected(object sender, TabControlEventArgs e)
		{
			// The managers are rebuilt first because CheckMaxROICount ends by activating the
			// selected shape in them.
			CheckPolygon();
			CheckMaxROICount(_curIVSInfo, tlpROI, lstROI);
			UpdateROIParameters();
		}

		/// <summary>
		/// The list is rebuilt only when its length differs from the type's region limit. It then
		/// selects the first region, which raises SelectedIndexChanged and loads that region's
		/// parameters. When no regions are allowed, the panel is hidden.
		/// </summary>
		private void CheckMaxROICount(CIVSInfo ivsInfo, TableLayoutPanel tlp, ListBox lst)
        {
            // Null when the selected page has no entry, for example a type the camera does not
            // define.
            if (ivsInfo == null)
            {
                return;
            }
            if (ivsInfo.ROIMax <= 0)
            {
                tlp.Visible = false;
                lst.Items.Clear();
                return;
            }
            // When the count already matches, the list is kept as is, so its selection survives a
            // switch between types with equal limits.
            if (lst.Items.Count != ivsInfo.ROIMax)
            {
                lst.Items.Clear();
                for (int i = 0; i < ivsInfo.ROIMax; i++)
                {
                    lst.Items.Add(ivsInfo.GetRegionDisplayText(i));
                }
                lst.SelectedIndex = 0;
            }

            tlp.Visible = true;
            // Runs even when the list was kept, so a freshly built manager still receives the
            // current selection.
            CheckActivatePolygon(ivsInfo, lst);
        }

        /// <summary>
        /// Recreated on each call so no earlier manager stays attached to picView1. Activating a
        /// polygon moves the list selection to it.
        /// </summary>
        private void CheckPolygon_LPR()
        {
            if (_LPR_IVS_Info == null)
            {
                return;
            }
            _LPR_IVS_Info.ReleasePolygonMgr();
            _LPR_IVS_Info.CreatePolygonMgr(picView1, delegate(object sender, EventArgs e)
            {
                CPolygonMgr mgr = (CPolygonMgr)sender;
                // A negative ActivateIndex means no polygon is active.
                if (mgr.ActivateIndex < 0)
                {
                    return;
                }
                if (mgr.ActivateIndex >= lstROI1.Items.Count)
                {
                    return;
                }
                // This raises lstROI1_SelectedIndexChanged, which loads the region's parameters
                // and redraws the LPR index label.
                lstROI1.SelectedIndex = mgr.ActivateIndex;
            });
        }

		/// <summary>
		/// All managers are released first so only the current type draws on picView. Removable
		/// object and people counting edit rectangles; every other type edits polygons.
		/// CheckActivatePolygon must make the same split.
		/// </summary>
		private void CheckPolygon()
		{
			foreach (CIVSInfo ci in _IVSInfo.Values)
			{
				ci.ReleasePolygonMgr();
				ci.ReleaseRectMgr();
			}
			if (_curIVSInfo == null)
			{
				return;
			}
            switch (_curIVSInfo.IVSType)
            {
                case IVSTypes.RemovableObject:
				case IVSTypes.PeopleCounting:
                    // Clicking a rect selects the matching list entry; out-of-range indices are
                    // ignored.
                    _curIVSInfo.CreateRectMgr(picView, delegate(object sender, EventArgs e)
                    {
                        CRectMgr rMgr = sender as CRectMgr;
                        if (rMgr.SelectedIndex < 0)
                        {
                            return;
                        }
                        if (rMgr.SelectedIndex >= lstROI.Items.Count)
                        {
                            return;
                        }
                        // This raises lstROI_SelectedIndexChanged, which pushes the index back to
                        // the manager and reloads the page controls.
                        lstROI.SelectedIndex = rMgr.SelectedIndex;
                    });
                    break;
                default:
                    // Covers every mapped page type other than the two rectangle types above.
                    _curIVSInfo.CreatePolygonMgr(picView, delegate(object sender, EventArgs e)
                    {
                        CPolygonMgr mgr = (CPolygonMgr)sender;
                        if (mgr.ActivateIndex < 0)
                        {
                            return;
                        }
                        if (mgr.ActivateIndex >= lstROI.Items.Count)
                        {
                            return;
                        }
                        lstROI.SelectedIndex = mgr.ActivateIndex;
                    });
                    break;
            }
		}

		private void lstROI_SelectedIndexChanged(object sender, EventArgs e)
		{
			// Pushes the selection to the shapes first, then reloads the page controls and the
			// overlay index.
			CheckActivatePolygon(_curIVSInfo, lstROI);
			UpdateROIParameters();
			UpdateIndexLabel(_lblIndex, lstROI.SelectedIndex);
        }

        private void lstROI1_SelectedIndexChanged(object sender, EventArgs e)
        {
            CheckActivatePolygon(_LPR_IVS_Info, lstROI1);
            UpdateROIParameters_LPR();
            UpdateIndexLabel(_lblIndex1, lstROI1.SelectedIndex);
        }

		/// <summary>
		/// Pushes the list selection to the shape manager; a missing manager is ignored.
		/// </summary>
		private void CheckActivatePolygon(CIVSInfo ivsInfo, ListBox lst)
		{
			if (ivsInfo == null)
			{
				return;
			}
            switch (ivsInfo.IVSType)
            {
                case IVSTypes.RemovableObject:
				case IVSTypes.PeopleCounting:
                    // Null when the type allows no regions or the manager has been released.
                    if (ivsInfo.rectMgr == null)
                    {
                        return;
                    }
                    // A list with no selection passes -1 straight through.
                    ivsInfo.rectMgr.SelectedIndex = lst.SelectedIndex;
                    break;
                default:
                    if (ivsInfo.mgr == null)
                    {
                        return;
                    }
                    ivsInfo.mgr.ActivateIndex = lst.SelectedIndex;
                    break;
            }
		}

        private void UpdateROIParameters_LPR()
        {
            if (_LPR_IVS_Info == null)
            {
                return;
            }
            // With no selection, or an index past the stored regions, the controls are left
            // untouched.
            if (lstROI1.SelectedIndex < 0)
            {
                return;
            }
            if (lstROI1.SelectedIndex >= _LPR_IVS_Info.ivsSet.Regions.Count)
            {
                return;
            }
            CIVSRegion ivsReg = _LPR_IVS_Info.ivsSet.Regions[lstROI1.SelectedIndex];

            // Raises chkLPRROIEnabled_CheckedChanged, which returns early because the value
            // already matches.
            chkLPRROIEnabled.Checked = ivsReg.enabled;
            // The name controls appear only for regions that support names.
            SetControlVisible(ivsReg.hasNameSettings, lblLPRROIName, txtLPRROIName);
            // Raises txtLPRROIName_TextChanged; UpdateROIName ignores it because the text equals
            // the stored name.
            txtLPRROIName.Text = ivsReg.name;
        }

		/// <summary>
		/// Loads the selected region into the page controls. A scroll bar throws when given a value
		/// outside its Minimum..Maximum, so stored values must fit the designer ranges: removal
		/// sensitivity 1..5, fighting sensitivity 1..10, occupied threshold 0..255. These
		/// assignments raise ValueChanged only, never Scroll, so loading does not mark the settings
		/// changed. Checkboxes do raise CheckedChanged, but SetROIEnabled returns when the value is
		/// unchanged.
		/// </summary>
		private void UpdateROIParameters()
		{
			if (_curIVSInfo == null)
			{
				return;
			}
			CIVSRegion ivsReg;
            switch (_curIVSInfo.IVSType)
            {
                // Fighting parameters belong to the whole set, not to a region, so no selection is
                // needed.
                case IVSTypes.Fighting:
                    UpdateFightParameters();
                    break;
                default:
                    if (lstROI.SelectedIndex < 0)
                    {
                        return;
                    }
                    if (lstROI.SelectedIndex >= _curIVSInfo.ivsSet.Regions.Count)
                    {
                        return;
                    }
                    ivsReg = _curIVSInfo.ivsSet.Regions[lstROI.SelectedIndex];
                    switch (_curIVSInfo.IVSType)
                    {
                        case IVSTypes.DetectionZone:
                            chkDetectZoneROIEnabled.Checked = ivsReg.enabled;
                            break;
                        case IVSTypes.AbandonedObject:
                            chkAbandonROIEnabled.Checked = ivsReg.enabled;
                            break;
                        case IVSTypes.RemovableObject:
                            hsbRemovalSensitivity.Value = ivsReg.sensitivity;
                            hsbRemovalSensitivity.Enabled = true;
                            chkRemovalROIEnabled.Checked = ivsReg.enabled;
                            break;
                        case IVSTypes.LPR:
                            chkLPRROIEnabled.Checked = ivsReg.enabled;
                            SetControlVisible(ivsReg.hasNameSettings, lblLPRROIName, txtLPRROIName);
                            txtLPRROIName.Text = ivsReg.name;
                            break;
                        case IVSTypes.PeopleCounting:
                            // The parallel number belongs to the whole set even though it is
                            // reloaded for each region.
                            hsbParallNum.Value = _curIVSInfo.ivsSet.parallel_num;
                            chkPeopleCountingEnabled.Checked = ivsReg.enabled;
                            break;
                        case IVSTypes.Fall:
                            // The fall and loitering bars take 1..5, and nudLoiteringSeconds
                            // accepts 3..10. A NumericUpDown throws when given a value outside its
                            // range.
                            hsbFallSensitivity.Value = ivsReg.sensitivity;
                            chkFallEnabled.Checked = ivsReg.enabled;
                            break;
                        case IVSTypes.Loitering:
                            hsbLoiteringSensitivity.Value = ivsReg.sensitivity;
                            nudLoiteringSeconds.Value = ivsReg.seconds;
                            chkLoiteringEnabled.Checked = ivsReg.enabled;
                            break;
                        case IVSTypes.OccupiedRoad:
                            hsbOccupiedThreshold.Value = ivsReg.sensitivity;
                            hsbOccupiedThreshold.Enabled = true;
                            chkOccupiedEnabled.Checked = ivsReg.enabled;
                            // Shows the last value stored by UpdateCurrentValue until the host
                            // answers the request below.
                            lblOccupiedCurrentValue.Text = string.Format("({0})", ivsReg.currentValue);
                            // The filter bar's designer range is 0..5.
                            hsbOccupiedFilter.Value = ivsReg.filter;
                            SetControlVisible(ivsReg.hasNameSettings,
                                lblOccupiedROIName, txtOccupiedROIName);
                            txtOccupiedROIName.Text = ivsReg.name;
                            SetControlVisible(ivsReg.hasAlgorithmParameters,
                                lblOccupiedComplex, lblOccupiedComplexValue, hsbOccupiedComplex,
                                lblOccupiedCarFront, lblOccupiedCarFrontValue, hsbOccupiedCarFront,
                                lblOccupiedLicensePlate, lblOccupiedLicensePlateValue, hsbOccupiedLicensePlate,
                                lblOccupiedWheel, lblOccupiedWheelValue, hsbOccupiedWheel,
                                lblOccupiedBackground, lblOccupiedBackgroundValue, hsbOccupiedBackground);

                            // These are set even while hidden. The five algorithm bars keep the
                            // scroll-bar default range of 0..100.
                            hsbOccupiedComplex.Value = ivsReg.complex;
                            hsbOccupiedCarFront.Value = ivsReg.car_front;
                            hsbOccupiedLicensePlate.Value = ivsReg.licenseplate;
                            hsbOccupiedWheel.Value = ivsReg.wheel;
                            hsbOccupiedBackground.Value = ivsReg.background;

                            // Asks the host for the live value of the selected region; the host
                            // answers through UpdateCurrentValue.
                            if (RequiringOccupiedCurrentValue != null)
                            {
                                RequiringOccupiedCurrentValue(this, new EventArgs());
                            }

                            break;
                    }
                    break;
            }
		}

		private void UpdateFightParameters()
		{
			// Alarm interval must fit 1..600 and human height 0..120, the designer ranges. Any
			// ValueChanged raised here marks the Fighting entry changed, because those handlers do
			// not compare against the stored value.
			nudAlarmInterval.Value = _curIVSInfo.ivsSet.fightingAlarmInterval;

			nudHumanHeight.Value = _curIVSInfo.ivsSet.fightingHumanHeight;

			// The fighting sensitivity bar takes 1..10.
			hsbFightingSensitivity.Value = _curIVSInfo.ivsSet.fightingSensitivity;
		}

		/// <summary>
		/// None disables all region editing. LPR as the current detection disables the main preview
		/// too, leaving only the LPR side. The current-detection list is rewritten and flagged only
		/// when the type really changes. Checking the type's button switches the tab.
		/// </summary>
		private void cboCurrentDetection_SelectedIndexChanged(object sender, EventArgs e)
		{
			// -1 appears when InitCurrentDetections finds no matching name.
			if (cboCurrentDetection.SelectedIndex < 0)
			{
				return;
			}
			if (cboCurrentDetection.SelectedIndex == 0) // "None"
			{
                // Chained assignment: all five controls get the same Enabled value.
                pnlMainItems.Enabled = lstROI.Enabled = btnClearPoints.Enabled = picView.Enabled = tabMainItems.Enabled = false;
				if (_curDetections.currentDetections.Count <= 0)
				{
					return;
				}
                _curDetections.currentDetections.Clear();
                _curDetectionsChanged = true;
            }
            else
            {
                // The item text is an enum name; see InitSupportDetections.
                IVSTypes ivsType = (IVSTypes)Enum.Parse(typeof(IVSTypes), cboCurrentDetection.SelectedItem.ToString());

                pnlMainItems.Enabled = lstROI.Enabled = btnClearPoints.Enabled = picView.Enabled = tabMainItems.Enabled = (ivsType != IVSTypes.LPR);
                // Only the first entry is compared; when it differs, the list is reduced to this
                // one type.
                if (_curDetections.currentDetections.Count <= 0 ||
                    _curDetections.currentDetections[0] != ivsType)
                {
                    _curDetections.currentDetections.Clear();
                    _curDetections.currentDetections.Add(ivsType);
                    _curDetectionsChanged = true;
                }
                // LPR has no button or page, so there is nothing to switch to.
                if (ivsType != IVSTypes.LPR)
                {
                    if (!_IVSInfo.ContainsKey(ivsType))
                    {
                        return;
                    }
                    if (_IVSInfo[ivsType].button == null)
                    {
                        return;
                    }
                    // Checking raises rbMainItems_CheckChanged, which switches the tab;
                    // UpdateShowIndexMode then applies captions to the new current entry.
                    _IVSInfo[ivsType].button.Checked = true;
                    UpdateShowIndexMode();
                }
            }
		}

        /// <summary>
        /// Clears the selected region in place, redraws the managers and marks the settings
        /// changed. Nothing happens without a selection.
        /// </summary>
        private void ClearPoints(CIVSInfo ivsInfo, ListBox lst)
        {
            if (ivsInfo == null)
            {
                return;
            }
            if (lst.SelectedIndex < 0)
            {
                return;
            }
            ivsInfo.ivsSet.Regions[lst.SelectedIndex].Points.Clear();
            ivsInfo.UpdateMgr();
            ivsInfo.changed = true;
        }

        private void btnClearPoints1_Click(object sender, EventArgs e)
        {
            ClearPoints(_LPR_IVS_Info, lstROI1); 
        }

		private void btnClearPoints_Click(object sender, EventArgs e)
		{
			ClearPoints(_curIVSInfo, lstROI);
		}

        private void SetROIEnabled_LPR(bool value)
        {
            if (_LPR_IVS_Info == null)
            {
                return;
            }
            if (lstROI1.SelectedIndex >= _LPR_IVS_Info.ivsSet.Regions.Count)
            {
                return;
            }
            // An unchanged value returns here, so loading the checkbox does not mark a change.
            if (_LPR_IVS_Info.ivsSet.Regions[lstROI1.SelectedIndex].enabled == value)
            {
                return;
            }
            _LPR_IVS_Info.ivsSet.Regions[lstROI1.SelectedIndex].enabled = value;
            // Redraws so the polygon's Enabled state matches the new flag.
            _LPR_IVS_Info.UpdateMgr();
            _LPR_IVS_Info.changed = true;
        }

        /// <summary>
        /// Acts only when the current page is of the given type, so another page's checkbox cannot
        /// write to this entry. An unchanged value returns early, which keeps loading from marking
        /// changes. Expects lstROI to have a selection.
        /// </summary>
        private void SetROIEnabled(IVSTypes ivsType, bool value)
		{
			if (_curIVSInfo == null)
			{
				return;
			}
			if (_curIVSInfo.IVSType != ivsType)
			{
				return;
			}
			if (lstROI.SelectedIndex >= _curIVSInfo.ivsSet.Regions.Count)
			{
				return;
			}
			if (_curIVSInfo.ivsSet.Regions[lstROI.SelectedIndex].enabled == value)
			{
				return;
			}
			_curIVSInfo.ivsSet.Regions[lstROI.SelectedIndex].enabled = value;
			_curIVSInfo.UpdateMgr();
			_curIVSInfo.changed = true;
		}

        /// <summary>
        /// Gives every control passed in the same visibility.
        /// </summary>
        private void SetControlVisible(bool visible, params Control[] controls)
        {
            foreach (var item in controls)
            {
                item.Visible = visible;
            }
        }

		/// <summary>
		/// Each page checkbox passes its own type; SetROIEnabled drops the call unless that page is
		/// current.
		/// </summary>
		private void chkDetectZoneROIEnabled_CheckedChanged(object sender, EventArgs e)
		{
			SetROIEnabled(IVSTypes.DetectionZone, chkDetectZoneROIEnabled.Checked);
		}

		private void chkAbandonROIEnabled_CheckedChanged(object sender, EventArgs e)
		{
			SetROIEnabled(IVSTypes.AbandonedObject, chkAbandonROIEnabled.Checked);
		}

		/// <summary>
		/// Written from Scroll rather than ValueChanged so only user scrolling marks the settings
		/// changed. The selected region must exist.
		/// </summary>
		private void hsbRemovalSensitivity_Scroll(object sender, ScrollEventArgs e)
		{
			if (_curIVSInfo == null)
			{
				return;
			}
			if (_curIVSInfo.IVSType != IVSTypes.RemovableObject)
			{
				return;
			}
			// The bar's range of 1..5 fits in a byte.
			_curIVSInfo.ivsSet.Regions[lstROI.SelectedIndex].sensitivity = (byte)e.NewValue;
			_curIVSInfo.changed = true;
		}

		private void hsbRemovalSensitivity_ValueChanged(object sender, EventArgs e)
		{
			// Shows the value in parentheses, for example "(3)".
			lblRemovalSensitivityValue.Text = string.Format("({0})", hsbRemovalSensitivity.Value);
		}

		private void chkRemovalROIEnabled_CheckedChanged(object sender, EventArgs e)
		{
			SetROIEnabled(IVSTypes.RemovableObject, chkRemovalROIEnabled.Checked);
		}

        private void chkLPRROIEnabled_CheckedChanged(object sender, EventArgs e)
        {
            SetROIEnabled_LPR(chkLPRROIEnabled.Checked);
        }

        private void txtOccupiedROIName_TextChanged(object sender, EventArgs e)
        {
            UpdateROIName(_curIVSInfo, lstROI, txtOccupiedROIName);
        }

		/// <summary>
		/// Returns true only if the value actually changed, so a scroll that ends on the same value
		/// leaves changed alone.
		/// </summary>
		private bool CheckAndSetOccupiedParameter(ref byte value, byte newValue)
		{
			if (value == newValue)
			{
				return false;
			}
			value = newValue;
			return true;
		}

		/// <summary>
		/// Scroll events that arrive while the form is hidden are ignored. Each bar writes its own
		/// region field; the algorithm bars are accepted only for regions with algorithm parameters.
		/// </summary>
		private void hsbOccupiedParameters_Scroll(object sender, ScrollEventArgs e)
		{
			if (!Visible)
			{
				return;
			}
			if (_curIVSInfo == null)
			{
				return;
			}
			if (_curIVSInfo.IVSType != IVSTypes.OccupiedRoad)
			{
				return;
			}
			CIVSRegion curRegion = _curIVSInfo.ivsSet.Regions[lstROI.SelectedIndex];
			// Threshold and filter apply to every occupied region; the other five bars also need
			// hasAlgorithmParameters.
			if (sender.Equals(hsbOccupiedThreshold))
			{
				if (!CheckAndSetOccupiedParameter(
					ref curRegion.sensitivity, (byte)e.NewValue))
				{
					return;
				}
			}
			else if (sender.Equals(hsbOccupiedFilter))
			{
				if (!CheckAndSetOccupiedParameter(
					ref curRegion.filter, (byte)e.NewValue))
				{
					return;
				}
			}
			else if (sender.Equals(hsbOccupiedComplex))
			{
				if (!curRegion.hasAlgorithmParameters)
				{
					return;
				}
				if (!CheckAndSetOccupiedParameter(
					ref curRegion.complex, (byte)e.NewValue))
				{
					return;
				}
			}
			else if (sender.Equals(hsbOccupiedCarFront))
			{
				if (!curRegion.hasAlgorithmParameters)
				{
					return;
				}
				if (!CheckAndSetOccupiedParameter(
					ref curRegion.car_front, (byte)e.NewValue))
				{
					return;
				}
			}
			else if (sender.Equals(hsbOccupiedLicensePlate))
			{
				if (!curRegion.hasAlgorithmParameters)
				{
					return;
				}
				if (!CheckAndSetOccupiedParameter(
					ref curRegion.licenseplate, (byte)e.NewValue))
				{
					return;
				}
			}
			else if (sender.Equals(hsbOccupiedWheel))
			{
				if (!curRegion.hasAlgorithmParameters)
				{
					return;
				}
				if (!CheckAndSetOccupiedParameter(
					ref curRegion.wheel, (byte)e.NewValue))
				{
					return;
				}
			}
			else if (sender.Equals(hsbOccupiedBackground))
			{
				if (!curRegion.hasAlgorithmParameters)
				{
					return;
				}
				if (!CheckAndSetOccupiedParameter(
					ref curRegion.background, (byte)e.NewValue))
				{
					return;
				}
			}
			// Reached only after a bar has actually changed its field.
			_curIVSInfo.changed = true;
		}

		/// <summary>
		/// Refreshes the label only; runs for programmatic and user changes alike.
		/// </summary>
		private void hsbOccupiedParameters_ValueChanged(object sender, EventArgs e)
		{
			// The cast assumes the sender is one of the occupied scroll bars wired in the
			// designer.
			string valueStr = string.Format("({0})", (sender as ScrollBar).Value);
			if (sender.Equals(hsbOccupiedThreshold))
			{ lblOccupiedThresholdValue.Text = valueStr; }
			else if (sender.Equals(hsbOccupiedFilter))
			{ lblOccupiedFilterValue.Text = valueStr; }
			else if (sender.Equals(hsbOccupiedComplex))
			{ lblOccupiedComplexValue.Text = valueStr; }
			else if (sender.Equals(hsbOccupiedCarFront))
			{ lblOccupiedCarFrontValue.Text = valueStr; }
			else if (sender.Equals(hsbOccupiedLicensePlate))
			{ lblOccupiedLicensePlateValue.Text = valueStr; }
			else if (sender.Equals(hsbOccupiedWheel))
			{ lblOccupiedWheelValue.Text = valueStr; }
			else if (sender.Equals(hsbOccupiedBackground))
			{ lblOccupiedBackgroundValue.Text = valueStr; }
		}

		private void chkOccupiedEnabled_CheckedChanged(object sender, EventArgs e)
		{
			SetROIEnabled(IVSTypes.OccupiedRoad, chkOccupiedEnabled.Checked);
		}

		/// <summary>
		/// The host calls this with live values per region. A value is dropped when its type
		/// differs from the current page or when the selected index has no entry.
		/// </summary>
		public void UpdateCurrentValue(CCurrentValue cv)
		{
			if (_curIVSInfo == null)
			{
				return;
			}
			if (_curIVSInfo.IVSType != cv.ivsType)
			{
				return;
			}
			if (lstROI.SelectedIndex >= cv.current_value.Count)
			{
				return;
			}
			// Indexed by the list selection: with selection 2, the third byte is taken.
			byte curValue = cv.current_value[lstROI.SelectedIndex];
			// Stored in the region, so reloading the page shows the value again.
			_curIVSInfo.ivsSet.Regions[lstROI.SelectedIndex].currentValue = curValue;
			// Only OccupiedRoad has a label for this value.
			switch (cv.ivsType)
			{
				case IVSTypes.OccupiedRoad:
					lblOccupiedCurrentValue.Text = string.Format("({0})", curValue);
					break;
			}
		}

		/// <summary>
		/// Tampering is recorded in two places, the current-detection set and the CameraTampering
		/// settings, each with its own change flag.
		/// </summary>
		private void chkTamperingEnabled_CheckedChanged(object sender, EventArgs e)
		{
			if (chkTamperingEnabled.Checked != _curDetections.cameraTamperingEnabled)
			{
				_curDetections.cameraTamperingEnabled = chkTamperingEnabled.Checked;
				_curDetectionsChanged = true;
			}

			if (!_IVSInfo.ContainsKey(IVSTypes.CameraTampering))
			{
				return;
			}

			if (_IVSInfo[IVSTypes.CameraTampering].ivsSet.enabled == chkTamperingEnabled.Checked)
			{
				return;
			}

			_IVSInfo[IVSTypes.CameraTampering].ivsSet.enabled = chkTamperingEnabled.Checked;
			_IVSInfo[IVSTypes.CameraTampering].changed = true;
		}

		private void hsbCameraTamperingSensitivity_Scroll(object sender, ScrollEventArgs e)
		{
			if (!_IVSInfo.ContainsKey(IVSTypes.CameraTampering))
			{
				return;
			}

			// The bar's range of 1..10 fits in a byte.
			_IVSInfo[IVSTypes.CameraTampering].ivsSet.cameraTamperingSensitivity = (byte)e.NewValue;
			_IVSInfo[IVSTypes.CameraTampering].changed = true;
		}

		private void hsbCameraTamperingSensitivity_ValueChanged(object sender, EventArgs e)
		{
			lblCameraTamperingSensitivityValue.Text = string.Format("({0})", hsbCameraTamperingSensitivity.Value);
		}

		/// <summary>
		/// parallel_num belongs to the whole set, not to a region.
		/// </summary>
		private void hsbParallNum_Scroll(object sender, ScrollEventArgs e)
		{
			if (_curIVSInfo == null)
			{
				return;
			}
			if (_curIVSInfo.IVSType != IVSTypes.PeopleCounting)
			{
				return;
			}
			// The bar's range of 1..5 fits in a byte.
			_curIVSInfo.ivsSet.parallel_num = (byte)e.NewValue;
			_curIVSInfo.changed = true;
		}

		private void hsbParallNum_ValueChanged(object sender, EventArgs e)
		{
			lblParallelNumValue.Text = string.Format("({0})", hsbParallNum.Value);
		}

		private void chkPeopleCountingEnabled_CheckedChanged(object sender, EventArgs e)
		{
			SetROIEnabled(IVSTypes.PeopleCounting, chkPeopleCountingEnabled.Checked);
		}

		private void hsbFightingSensitivity_Scroll(object sender, ScrollEventArgs e)
		{
			if (_curIVSInfo == null)
			{
				return;
			}
			if (_curIVSInfo.IVSType != IVSTypes.Fighting)
			{
				return;
			}
			// The bar's range of 1..10 fits in a byte.
			_curIVSInfo.ivsSet.fightingSensitivity = (byte)e.NewValue;
			_curIVSInfo.changed = true;
		}

		private void hsbFightingSensitivity_ValueChanged(object sender, EventArgs e)
		{
			lblFightingSensitivityValue.Text = string.Format("({0})", hsbFightingSensitivity.Value);
		}

		private void nudAlarmInterval_ValueChanged(object sender, EventArgs e)
		{
			if (_curIVSInfo == null)
			{
				return;
			}
			if (_curIVSInfo.IVSType != IVSTypes.Fighting)
			{
				return;
			}
			// The range 1..600 fits a ushort, and the control shows whole numbers by default.
			_curIVSInfo.ivsSet.fightingAlarmInterval = (ushort)nudAlarmInterval.Value;
			_curIVSInfo.changed = true;
		}

		private void nudHumanHeight_ValueChanged(object sender, EventArgs e)
		{
			if (_curIVSInfo == null)
			{
				return;
			}
			if (_curIVSInfo.IVSType != IVSTypes.Fighting)
			{
				return;
			}
			// The range 0..120 fits a byte.
			_curIVSInfo.ivsSet.fightingHumanHeight = (byte)nudHumanHeight.Value;
			_curIVSInfo.changed = true;
		}

		private void hsbFallSensitivity_Scroll(object sender, ScrollEventArgs e)
		{
			if (_curIVSInfo == null)
			{
				return;
			}
			if (_curIVSInfo.IVSType != IVSTypes.Fall)
			{
				return;
			}
			// Writes the per-region sensitivity for the selected list entry.
			_curIVSInfo.ivsSet.Regions[lstROI.SelectedIndex].sensitivity = (byte)e.NewValue;
			_curIVSInfo.changed = true;
		}

		private void hsbFallSensitivity_ValueChanged(object sender, EventArgs e)
		{
			lblFallSensitivityValue.Text = string.Format("({0})", hsbFallSensitivity.Value);
		}

		private void chkFallEnabled_CheckedChanged(object sender, EventArgs e)
		{
			SetROIEnabled(IVSTypes.Fall, chkFallEnabled.Checked);
		}

		private void hsbLoiteringSensitivity_Scroll(object sender, ScrollEventArgs e)
		{
			if (_curIVSInfo == null)
			{
				return;
			}
			if (_curIVSInfo.IVSType != IVSTypes.Loitering)
			{
				return;
			}
			// Writes the per-region sensitivity for the selected list entry.
			_curIVSInfo.ivsSet.Regions[lstROI.SelectedIndex].sensitivity = (byte)e.NewValue;
			_curIVSInfo.changed = true;
		}

		private void hsbLoiteringSensitivity_ValueChanged(object sender, EventArgs e)
		{
			lblLoiteringSensitivityValue.Text = string.Format("({0})", hsbLoiteringSensitivity.Value);
		}

		private void nudLoiteringSeconds_ValueChanged(object sender, EventArgs e)
		{
			if (_curIVSInfo == null)
			{
				return;
			}
			if (_curIVSInfo.IVSType != IVSTypes.Loitering)
			{
				return;
			}
			// The range 3..10 fits a byte.
			_curIVSInfo.ivsSet.Regions[lstROI.SelectedIndex].seconds = (byte)nudLoiteringSeconds.Value;
			_curIVSInfo.changed = true;
		}

		private void chkLoiteringEnabled_CheckedChanged(object sender, EventArgs e)
		{
			SetROIEnabled(IVSTypes.Loitering, chkLoiteringEnabled.Checked);
		}

        /// <summary>
        /// Keeps the window at a fixed height of 720 whatever resize is attempted.
        /// </summary>
        private void frmIVSSetup_Resize(object sender, EventArgs e)
        {
            this.Height = 720;
        }

        private void txtLPRROIName_TextChanged(object sender, EventArgs e)
        {
            UpdateROIName(_LPR_IVS_Info, lstROI1, txtLPRROIName);
        }

        /// <summary>
        /// Ignored until the form is visible. Names are stored only for regions that support them.
        /// The list entry and the shape caption are refreshed with the new display text.
        /// </summary>
        private void UpdateROIName(CIVSInfo ivsInfo, ListBox lst, TextBox textBox)
        {
            if (!Visible)
            {
                return;
            }
            if (ivsInfo == null)
            {
                return;
            }
            int index = lst.SelectedIndex;
            CIVSRegion ivsReg = ivsInfo.ivsSet.Regions[index];
            if (!ivsReg.hasNameSettings)
            {
                return;
            }
            // Equal text returns here, so loading the text box from UpdateROIParameters does not
            // mark a change.
            if (textBox.Text == ivsReg.name)
            {
                return;
            }
            ivsReg.name = textBox.Text;
            // Rewriting the item keeps the list text in step with the new name.
            lst.Items[index] = ivsInfo.GetRegionDisplayText(index);
            // Updates the shape caption, but only when names are shown.
            ivsInfo.UpdateRegionName(index);
            ivsInfo.changed = true;
        }

        /// <summary>
        /// The host applies settings through this event while the dialog stays open.
        /// </summary>
        private void btnApply_Click(object sender, EventArgs e)
        {
            // Null when the host has not subscribed.
            if (ApplySettings != null)
            {
                ApplySettings(this, EventArgs.Empty);
            }
        }


	}
}
