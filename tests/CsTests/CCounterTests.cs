using libTools;
using Xunit;

namespace CsTests
{
    public class CCounterTests
    {
        [Fact]
        public void CountsUpAndWrapsPastMaxValue()
        {
            CCounter<string> c = new CCounter<string>("cam", 2, 1);
            Assert.Equal(2, c.Increase());
            Assert.Equal(0, c.Increase());
        }
    }
}
