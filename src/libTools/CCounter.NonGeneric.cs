namespace libTools
{
    /// <summary>
    /// Counts from an initial value up to MaxValue; past MaxValue it starts again at zero.
    /// </summary>
    public class CCounter
    {
        public readonly int MaxValue;
        private int _value;

        public CCounter(int MaxValue)
            : this(MaxValue, 0)
        {
        }

        public CCounter(int MaxValue, int initValue)
        {
            this.MaxValue = MaxValue;
            _value = initValue;
        }

        public int Value
        {
            get { return _value; }
        }

        /// <summary>
        /// Adds one and returns the new value; a value past MaxValue wraps to zero.
        /// </summary>
        public int Increase()
        {
            lock (this)
            {
                _value = (_value >= MaxValue) ? 0 : _value + 1;
                return _value;
            }
        }

        public void Reset()
        {
            lock (this)
            {
                _value = 0;
            }
        }
    }
}
