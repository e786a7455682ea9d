/*
 * Adds a read-only identifier of any type to the base counter, passing the maximum and optional
 * initial value straight through.
 */
namespace libTools
{
    public class CCounter<T>:CCounter
    {
        public readonly T identifier;

        public CCounter(T token, int MaxValue)
            : base(MaxValue)
        {
            this.identifier = token;
        }

        public CCounter(T token, int MaxValue, int initValue)
            : base(MaxValue, initValue)
        {
            this.identifier = token;
        }
    }
}
