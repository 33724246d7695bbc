// Stand-in for the SmartUpdate web service (SmartUpdate.asmx on the program's update server, not to be had here):
// a small HTTP service on 127.0.0.1 that answers GetFileMap(AppName) in the service's HTTP GET form with the map of
// a folder's files (<files><file FileSize=".." Version=".." CreationDateTicks="..">relative path</file>...</files>,
// wrapped in the string element an asmx GET answers with), and serves those files for download.
using System;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Security;
using System.Text;
using System.Threading;

namespace SmartUpdateStandIn
{
    public class UpdateService : IDisposable
    {
        private readonly string folder;
        private readonly HttpListener listener = new HttpListener();
        private Thread worker;

        /// <summary>A service over the files of folder (or of its sub-folder named after the application, when there is one).</summary>
        public UpdateService(string folder) { this.folder = Path.GetFullPath(folder); }

        /// <summary>The server's address (http://127.0.0.1:port), once started.</summary>
        public string ServerUrl { get; private set; }

        /// <summary>The address of the web service on the server, once started.</summary>
        public string Url { get; private set; }

        /// <summary>Starts listening on a free port of 127.0.0.1 and returns the web service's address.</summary>
        public string Start() { return Start(0); }

        /// <summary>Starts listening on the port of 127.0.0.1 (0: a free one) and returns the web service's address.</summary>
        public string Start(int port)
        {
            if (port == 0)
            {
                TcpListener probe = new TcpListener(IPAddress.Loopback, 0);
                probe.Start();
                port = ((IPEndPoint)probe.LocalEndpoint).Port;
                probe.Stop();
            }
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            ServerUrl = "http://127.0.0.1:" + port;
            Url = ServerUrl + "/SmartUpdate/SmartUpdate.asmx";
            worker = new Thread(Serve) { IsBackground = true, Name = "SmartUpdate stand-in" };
            worker.Start();
            return Url;
        }

        public void Dispose()
        {
            try { listener.Stop(); listener.Close(); } catch (ObjectDisposedException) { }
        }

        /// <summary>The map of the application's files.</summary>
        public string GetFileMap(string appName)
        {
            string root = AppFolder(appName);
            StringBuilder map = new StringBuilder("<files>");
            if (Directory.Exists(root))
                foreach (string file in Directory.GetFiles(root, "*", SearchOption.AllDirectories))
                {
                    FileInfo info = new FileInfo(file);
                    string version = FileVersionInfo.GetVersionInfo(file).FileVersion ?? "";
                    string name = file.Substring(root.Length).TrimStart(Path.DirectorySeparatorChar).ToLowerInvariant();
                    map.AppendFormat("<file FileSize=\"{0}\" Version=\"{1}\" CreationDateTicks=\"{2}\">{3}</file>",
                        info.Length, SecurityElement.Escape(version), info.LastWriteTime.Ticks, SecurityElement.Escape(name));
                }
            return map.Append("</files>").ToString();
        }

        private string AppFolder(string appName)
        {
            string sub = string.IsNullOrEmpty(appName) ? null : Path.Combine(folder, appName);
            return sub != null && Directory.Exists(sub) ? sub : folder;
        }

        private void Serve()
        {
            while (listener.IsListening)
            {
                HttpListenerContext context;
                try { context = listener.GetContext(); } catch (Exception) { return; }
                try { Answer(context); } catch (Exception) { context.Response.StatusCode = 500; }
                try { context.Response.Close(); } catch (Exception) { }
            }
        }

        private void Answer(HttpListenerContext context)
        {
            string path = Uri.UnescapeDataString(context.Request.Url.AbsolutePath);
            byte[] body;
            if (path.EndsWith("/GetFileMap", StringComparison.OrdinalIgnoreCase))
            {
                string xml = "<?xml version=\"1.0\" encoding=\"utf-8\"?>\r\n<string xmlns=\"http://tempuri.org/\">"
                    + SecurityElement.Escape(GetFileMap(context.Request.QueryString["AppName"])) + "</string>";
                body = Encoding.UTF8.GetBytes(xml);
                context.Response.ContentType = "text/xml; charset=utf-8";
            }
            else
            {
                // /Apps/<AppName>/<file> or /<file>: a file of the folder
                string[] parts = path.Trim('/').Split('/');
                string appName = parts.Length > 2 && parts[0].Equals("Apps", StringComparison.OrdinalIgnoreCase) ? parts[1] : null;
                string rel = string.Join(Path.DirectorySeparatorChar.ToString(), parts, appName != null ? 2 : 0, parts.Length - (appName != null ? 2 : 0));
                string file = Path.GetFullPath(Path.Combine(AppFolder(appName), rel));
                if (!file.StartsWith(folder, StringComparison.Ordinal) || !File.Exists(file)) { context.Response.StatusCode = 404; return; }
                body = File.ReadAllBytes(file);
                context.Response.ContentType = "application/octet-stream";
            }
            context.Response.ContentLength64 = body.Length;
            context.Response.OutputStream.Write(body, 0, body.Length);
        }
    }
}
