/*
 * Shows an 8 by 8 pixel flat, button-style radio button as a draggable handle placed by its centre
 * in the parent's client coordinates. Setting CenterLocation moves the control, and every location
 * change, including a left-button drag clamped to the parent's client area, writes the centre
 * back. The handle is checked on creation and on every press, which shows its red checked colour.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace libPolygon
{
    internal class CPointControl : RadioButton
    {
        public const int PIX_POINT_WIDTH = 8;
        public const int PIX_POINT_HEIGHT = 8;
        private Point _ptCenter = Point.Empty;
        public CPointControl(Control parent, Point centerLocation)
        {
            this.Appearance = System.Windows.Forms.Appearance.Button;
            this.FlatAppearance.BorderSize = 1;
            this.FlatAppearance.BorderColor = Color.Black;
            this.FlatAppearance.CheckedBackColor = Color.Red;
            this.FlatAppearance.MouseDownBackColor = Color.Red;
            this.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.BackColor = Color.White;
            this.AutoSize = false;
            this.Text = "";
            this.Size = new System.Drawing.Size(PIX_POINT_WIDTH, PIX_POINT_HEIGHT);
            // The control joins the parent before the centre is set, because UpdateLocation does
            // nothing without a parent.
            parent.Controls.Add(this);
            this.CenterLocation = centerLocation;
            this.Visible = true;
            Checked = true;
        }

        public Point CenterLocation
        {
            get
            {
                return _ptCenter;
            }
            set
            {
                _ptCenter = value;
                this.UpdateLocation();
            }
        }

        private void UpdateLocation()
        {
            if (this.Parent == null) return;
            // Example: centre (100,50) gives location (96,46); OnLocationChanged adds 4 back, so
            // the centre reads back unchanged.
            var x = _ptCenter.X - PIX_POINT_WIDTH / 2;
            var y = _ptCenter.Y - PIX_POINT_HEIGHT / 2;
            this.Location = new Point(x, y);
        }

        private Point _pressPoint = Point.Empty;
        protected override void OnMouseDown(MouseEventArgs mevent)
        {
            base.OnMouseDown(mevent);
            Checked = true;
            if (mevent.Button != MouseButtons.Left) return;
            // The press point is in the control's own coordinates and stays fixed during the drag,
            // so each move shifts the control by how far the cursor has left that grab point.
            _pressPoint = mevent.Location;
        }

        protected override void OnMouseMove(MouseEventArgs mevent)
        {
            base.OnMouseMove(mevent);
            if (mevent.Button != MouseButtons.Left) return;
            // E.g. pressed at (3,3) with the mouse now at (7,5), the control moves by (4,2).
            var ptAdd = new Point(mevent.X - _pressPoint.X, mevent.Y - _pressPoint.Y);
            Point pt;
            pt = new Point(Location.X + ptAdd.X, Location.Y + ptAdd.Y);
            // Clamping keeps the whole handle inside the parent; a 200-pixel-wide client area
            // limits X to 0 through 192.
            if (pt.X < 0)
            {
                pt.X = 0;
            }
            else
            {
                if (pt.X > Parent.ClientRectangle.Right - Width)
                {
                    pt.X = Parent.ClientRectangle.Right - Width;
                }
            }

            if (pt.Y < 0)
            {
                pt.Y = 0;
            }
            else
            {
                if (pt.Y > Parent.ClientRectangle.Bottom - Height)
                {
                    pt.Y = Parent.ClientRectangle.Bottom - Height;
                }
            }

            Location = pt;
        }

        protected override void OnLocationChanged(EventArgs e)
        {
            // The field is written instead of the property, so this does not set Location again
            // and recurse.
            var pt = new Point(Location.X + (PIX_POINT_WIDTH + 1) / 2, Location.Y + (PIX_POINT_HEIGHT + 1) / 2);
            if (!this._ptCenter.Equals(pt))
            {
                this._ptCenter = pt;
            }
            base.OnLocationChanged(e);
        }
    }
}
