/*
 * Tests Simple3Des as a string cipher keyed by a passphrase: text encrypted with one key decrypts
 * back with the same key, while decrypting with another key or with input that is not Base64
 * returns an empty string instead of throwing.
 */
using Teltavel.Common.Activation;
using Xunit;

namespace Teltavel.Common.Activation.Tests
{
    public class Simple3DesTests
    {
        [Fact]
        public void RoundTripGivesThePlainTextBack()
        {
            string cipher = new Simple3Des("first key").EncryptData("SERIAL-1234");
            Assert.NotEqual("SERIAL-1234", cipher);
            Assert.Equal("SERIAL-1234", new Simple3Des("first key").DecryptData(cipher));
        }

        [Fact]
        public void AWrongKeyOrBadTextGivesEmpty()
        {
            string cipher = new Simple3Des("first key").EncryptData("SERIAL-1234");
            Assert.Equal("", new Simple3Des("other key").DecryptData(cipher));
            Assert.Equal("", new Simple3Des("first key").DecryptData("not base64!"));
        }
    }
}
