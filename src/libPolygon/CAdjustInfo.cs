/*
 * Five public flags record which rectangle edges a pointer is on, or that the shape should move
 * instead; callers set, clear and read them directly.
 */
namespace libPolygon
{
    internal class CAdjustInfo
    {
        public void clear()
        {
            left = top = right = bottom = move = false;
        }

        /// <summary>
        /// Only the four edge flags count; move is ignored, so callers can set move to the negation
        /// of this value.
        /// </summary>
        public bool HasDirections
        {
            get
            {
                if (left) return true;
                if (top) return true;
                if (right) return true;
                if (bottom) return true;
                return false;
            }
        }

        public bool left;
        public bool top;
        public bool right;
        public bool bottom;
        public bool move;

        public override string ToString()
        {
            string format = "Left = {0}, Top = {1}, Right = {2}, Bottom = {3}, Move = {4}";
            object[] args = new object[] { left, top, right, bottom, move };
            return string.Format(format, args);
        }
    }
}
