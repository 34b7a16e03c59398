/*
 * Checks how the host starts. The shared host prints its instance id and listens on a loopback TCP
 * address that ends in the service path and that id. A second host started with no argument prints
 * one error line and exits.
 */
using System;
using Xunit;

namespace TaldaNo.Tests
{
    [Collection("host")]
    public class HostTests
    {
        private readonly ServiceFixture fixture;

        public HostTests(ServiceFixture fixture) { this.fixture = fixture; }

        [Fact]
        public void StartsWithAnInstanceIdAndSaysSoOnLoopback()
        {
            string id = ServiceFixture.Id;
            Assert.Contains("Avviato istanza: " + id, fixture.Host.Lines);
            Assert.StartsWith("net.tcp://127.0.0.1:", fixture.Host.Address);
            Assert.EndsWith("/TeltavelTheBest/" + id, fixture.Host.Address);
            Assert.False(fixture.Host.Process.HasExited);
        }

        [Fact]
        public void WithoutAnInstanceIdPrintsItsErrorAndEnds()
        {
            using (var host = new HostProcess(""))
            {
                // With an empty argument string the process ends by itself, so the ready line
                // never comes and Address stays null. Dispose then only releases the process.
                Assert.True(host.Process.WaitForExit(10000));
                Assert.Null(host.Address);
                Assert.Equal(new[] { "Errore Servizio: Index was outside the bounds of the array." }, host.Lines);
            }
        }
    }
}
