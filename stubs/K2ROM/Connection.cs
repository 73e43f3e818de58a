// Stand-in for SourceCode.K2ROM, the client library of the workflow server, which can't be had here.
// It holds only the members SPSUtilities calls and talks to no server: it records the server it was
// opened on and builds the view-flow text from that server and the process instance id.
using System;

namespace SourceCode.K2ROM
{
    public class Connection
    {
        private string server;

        public void Open(string Server)
        {
            server = Server;
        }

        public void Open(string Server, string ConnectionString)
        {
            Open(Server);
        }

        public void Close()
        {
            server = null;
        }

        /// <summary>
        /// The view flow of a process instance; "" for an id below 1, which no instance has.
        /// </summary>
        public string ViewProcessInstance(int ProcInstID)
        {
            if (server == null) throw new InvalidOperationException("The connection is not open.");
            if (ProcInstID < 1) return "";
            return "<ViewFlow Server=\"" + server + "\" ProcInstID=\"" + ProcInstID + "\"/>";
        }
    }
}
