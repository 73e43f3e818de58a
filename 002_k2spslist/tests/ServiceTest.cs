using System;
using System.Net;
using System.Net.Sockets;
using K2SPSListStub;

namespace k2spslist.Tests
{
    /// <summary>
    /// Starts the K2SPSList replacement of stubs/ on a free loopback port for each test, with a client pointed at it.
    /// </summary>
    public abstract class ServiceTest : IDisposable
    {
        protected const string Login = @"DOMAIN\tester";
        protected readonly string Root;
        protected readonly K2SPSList Client;
        protected string Error;
        private readonly SoapServer server;

        protected ServiceTest()
        {
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            Root = "http://127.0.0.1:" + ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            server = new SoapServer(Root + "/", Login);
            server.Start();
            Client = new K2SPSList { Url = Root + "/_vti_bin/K2SPSList.asmx" };
        }

        public void Dispose()
        {
            server.Dispose();
        }

        /// <summary>A document library with a file a.txt holding "one".</summary>
        protected void UploadToLibrary(string library)
        {
            Assert(Client.CreateList(Root, library, "", SPListTemplateType.DocumentLibrary, ref Error));
            Assert(Client.UploadDocumentFromUrl(Root, library + "/a.txt", new byte[] { 1 }, false, ref Error));
        }

        protected void Assert(bool done)
        {
            Xunit.Assert.True(done, Error);
        }
    }
}
