namespace AxUdPdfLib.Tests
{
    using Xunit;

    public class AxUdPdfTests
    {
        [Fact]
        public void MembersThrowBeforeTheControlExists()
        {
            using (AxUdPdf pdf = new AxUdPdf())
            {
                Assert.Throws<AxHost.InvalidActiveXStateException>(() => pdf.LoadFromFile("a.pdf"));
                Assert.Throws<AxHost.InvalidActiveXStateException>(() => pdf.EnablePrint = false);
            }
        }
    }
}
