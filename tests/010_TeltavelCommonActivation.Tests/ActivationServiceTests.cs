/*
 * Runs the activation service against the host: GetSerial must give 12 characters starting with
 * the upper-cased first 8 characters of /etc/machine-id, and with no licence present every check
 * and activation call, by code, file, online or serial, must return false.
 */
using System.IO;
using Teltavel.Common.Activation;
using Xunit;

namespace Teltavel.Common.Activation.Tests
{
    public class ActivationServiceTests
    {
        [Fact]
        public void TheSerialComesFromThisMachinesId()
        {
            // Neutral translation: the first 8 hex digits of the machine id, then their CRC-16 (4 hex digits).
            string id = File.ReadAllText("/etc/machine-id").Trim().Substring(0, 8).ToUpperInvariant();
            string serial = ActivationService.GetSerial();
            Assert.Equal(12, serial.Length);
            Assert.StartsWith(id, serial);
        }

        [Fact]
        public void WithoutALicenceNothingIsActiveAndAWrongCodeIsRefused()
        {
            string message = "";
            Assert.False(ActivationService.CheckActivation());
            Assert.False(ActivationService.Activate("1234ABCDG0B52146F000050001F450", ref message));
            // A refused code still writes the message through the ref parameter, and that message
            // must quote the serial.
            Assert.Contains(ActivationService.GetSerial(), message);
            Assert.False(ActivationService.ActivateForDesktop("no such file", ref message));
            Assert.False(ActivationService.ActivateOnLine(ref message));
            Assert.False(ActivationService.CheckActivation(ActivationService.ActivationMode.BySerial));
        }
    }
}
