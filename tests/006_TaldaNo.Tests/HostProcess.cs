/*
 * Provides the shared host for the service tests. HostProcess starts the host executable under
 * mono with redirected input and output. It collects output lines until a line with the ready
 * prefix gives the service address. ServiceFixture starts one host with a fresh instance id and
 * opens an unsecured TCP client channel to that address. Disposal aborts the channel first, then
 * stops the host by writing an empty line to its input, and kills it if it has not ended within
 * five seconds.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.ServiceModel;
using TeltavelTheBest_Interface;
using Xunit;

namespace TaldaNo.Tests
{
    /// <summary>TaldaNo.exe started as its own process, as the coil engine starts it.</summary>
    public sealed class HostProcess : IDisposable
    {
        public readonly Process Process;
        public readonly List<string> Lines = new List<string>();
        public string Address;

        public HostProcess(string arguments)
        {
            string exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TaldaNo.exe");
            // The executable path is quoted so that a base folder containing spaces reaches mono
            // as one argument.
            Process = Process.Start(new ProcessStartInfo("mono", "\"" + exe + "\" " + arguments)
            {
                UseShellExecute = false, RedirectStandardInput = true, RedirectStandardOutput = true,
                WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
            });
            // Reads until the ready line or the end of the output.
            for (var line = Process.StandardOutput.ReadLineAsync(); line.Wait(30000) && line.Result != null; line = Process.StandardOutput.ReadLineAsync())
            {
                Lines.Add(line.Result);
                if (line.Result.StartsWith("Pronto: "))
                {
                    Address = line.Result.Substring("Pronto: ".Length);
                    break;
                }
            }
        }

        public void Dispose()
        {
            // A host that has already ended, such as one started without an id, is only disposed.
            if (!Process.HasExited)
            {
                Process.StandardInput.WriteLine();
                if (!Process.WaitForExit(5000)) Process.Kill();
            }
            Process.Dispose();
        }
    }

    /// <summary>One host for the tests that call the service, and the client channel to it.</summary>
    public sealed class ServiceFixture : IDisposable
    {
        /// <summary>
        /// The id is static, so it is made once per test run. The fixture's host and the tests that
        /// check its output see the same value.
        /// </summary>
        public static readonly string Id = Guid.NewGuid().ToString("N");
        public readonly HostProcess Host = new HostProcess(Id);
        public readonly ChannelFactory<ITeltavelTheBest> Factory;
        public readonly ITeltavelTheBest Service;

        public ServiceFixture()
        {
            // One channel is created here and shared by every test in the collection.
            Factory = new ChannelFactory<ITeltavelTheBest>(new NetTcpBinding(SecurityMode.None), new EndpointAddress(Host.Address));
            Service = Factory.CreateChannel();
        }

        /// <summary>A stand-in fluid file (stubs/TeltavelTheBest/TeltavelTheBest.c) in a temporary folder.</summary>
        public static string FluidFile(string extension, params string[] lines)
        {
            string path = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") + extension);
            File.WriteAllLines(path, lines);
            return path;
        }

        public void Dispose()
        {
            // Abort rather than Close, so disposal does not wait on a host that may already be
            // gone.
            Factory.Abort();
            Host.Dispose();
        }
    }

    [CollectionDefinition("host")]
    public class HostCollection : ICollectionFixture<ServiceFixture> { }
}
