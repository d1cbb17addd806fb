// Stand-in for the WebDAV web folder the auto-update of the program reads (004 AutoUpdate.vb):
// serves one local folder on 127.0.0.1. PROPFIND (Depth 0, 1 or infinity) answers displayname,
// iscollection, getlastmodified and an absolute href per resource; GET sends a file and answers
// 304 when it is not newer than If-Modified-Since; Basic authentication when a user is given.
// Usage: mono WebDavServer.exe <folder> [port] [user password]
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;
using System.Xml;

namespace WebDavServer
{
    public class Server
    {
        readonly HttpListener listener = new HttpListener();
        readonly string root, user, password;

        public Server(string folder, int port, string user, string password)
        {
            root = Path.GetFullPath(folder).TrimEnd(Path.DirectorySeparatorChar);
            this.user = user;
            this.password = password;
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            if (!string.IsNullOrEmpty(user)) listener.AuthenticationSchemes = AuthenticationSchemes.Basic;
        }

        public void Start()
        {
            listener.Start();
            listener.BeginGetContext(OnContext, null);
        }

        public void Stop()
        {
            listener.Close();
        }

        void OnContext(IAsyncResult ar)
        {
            HttpListenerContext ctx;
            try { ctx = listener.EndGetContext(ar); listener.BeginGetContext(OnContext, null); }
            catch (Exception) { return; }
            try { Handle(ctx); }
            catch (Exception ex) { Console.Error.WriteLine(ex); ctx.Response.StatusCode = 500; }
            finally { ctx.Response.Close(); }
        }

        /// <summary>
        /// Only PROPFIND and GET on a file are served here; every other method gets 405, unlike a
        /// WebDAV server, which also handles methods such as PUT, DELETE, MKCOL and OPTIONS.
        /// </summary>
        void Handle(HttpListenerContext ctx)
        {
            HttpListenerRequest req = ctx.Request;
            HttpListenerResponse res = ctx.Response;
            Console.WriteLine("{0} {1} Depth={2} If-Modified-Since={3}", req.HttpMethod, req.Url, req.Headers["Depth"], req.Headers["If-Modified-Since"]);
            if (!string.IsNullOrEmpty(user))
            {
                HttpListenerBasicIdentity id = ctx.User == null ? null : ctx.User.Identity as HttpListenerBasicIdentity;
                if (id == null || id.Name != user || id.Password != password) { res.StatusCode = 401; return; }
            }
            string path = Path.GetFullPath(root + Uri.UnescapeDataString(req.Url.AbsolutePath).Replace('/', Path.DirectorySeparatorChar));
            if (path != root && !path.StartsWith(root + Path.DirectorySeparatorChar)) { res.StatusCode = 403; return; }
            bool isFolder = Directory.Exists(path);
            if (!isFolder && !File.Exists(path)) { res.StatusCode = 404; return; }

            // The request body is ignored and the same four properties are always returned,
            // whereas WebDAV (RFC 4918) has the server answer with the properties the PROPFIND
            // request names.
            if (req.HttpMethod == "PROPFIND")
            {
                string depth = req.Headers["Depth"] ?? "infinity";
                var body = new MemoryStream();
                var xml = XmlWriter.Create(body, new XmlWriterSettings { Encoding = new UTF8Encoding(false) });
                xml.WriteStartElement("D", "multistatus", "DAV:");
                WriteResponse(xml, req.Url.GetLeftPart(UriPartial.Authority), path, isFolder);
                if (isFolder && depth != "0") WriteChildren(xml, req.Url.GetLeftPart(UriPartial.Authority), path, depth != "1");
                xml.WriteEndElement();
                xml.Close();
                res.StatusCode = 207;
                res.ContentType = "text/xml; charset=utf-8";
                res.ContentLength64 = body.Length;
                body.WriteTo(res.OutputStream);
            }
            else if (req.HttpMethod == "GET" && !isFolder)
            {
                DateTime modified = File.GetLastWriteTimeUtc(path);
                modified = modified.AddTicks(-(modified.Ticks % TimeSpan.TicksPerSecond));
                DateTime since;
                if (DateTime.TryParse(req.Headers["If-Modified-Since"], null, System.Globalization.DateTimeStyles.AdjustToUniversal, out since) && modified <= since)
                {
                    res.StatusCode = 304;
                    return;
                }
                byte[] body = File.ReadAllBytes(path);
                res.AddHeader("Last-Modified", modified.ToString("r"));
                res.ContentType = "application/octet-stream";
                res.ContentLength64 = body.Length;
                res.OutputStream.Write(body, 0, body.Length);
            }
            else res.StatusCode = 405;
        }

        void WriteChildren(XmlWriter xml, string authority, string folder, bool deep)
        {
            var entries = new List<string>(Directory.GetFileSystemEntries(folder));
            entries.Sort(StringComparer.Ordinal);
            foreach (string entry in entries)
            {
                bool isFolder = Directory.Exists(entry);
                WriteResponse(xml, authority, entry, isFolder);
                if (isFolder && deep) WriteChildren(xml, authority, entry, true);
            }
        }

        void WriteResponse(XmlWriter xml, string authority, string path, bool isFolder)
        {
            string[] parts = path.Substring(root.Length).Split(new[] { Path.DirectorySeparatorChar }, StringSplitOptions.RemoveEmptyEntries);
            string href = authority + "/" + string.Join("/", Array.ConvertAll(parts, Uri.EscapeDataString)) + (isFolder && parts.Length > 0 ? "/" : "");
            xml.WriteStartElement("D", "response", "DAV:");
            xml.WriteElementString("D", "href", "DAV:", href);
            xml.WriteStartElement("D", "propstat", "DAV:");
            xml.WriteStartElement("D", "prop", "DAV:");
            xml.WriteElementString("D", "displayname", "DAV:", Path.GetFileName(path));
            xml.WriteElementString("D", "iscollection", "DAV:", isFolder ? "1" : "0");
            xml.WriteElementString("D", "getlastmodified", "DAV:", (isFolder ? Directory.GetLastWriteTimeUtc(path) : File.GetLastWriteTimeUtc(path)).ToString("r"));
            xml.WriteEndElement();
            xml.WriteElementString("D", "status", "DAV:", "HTTP/1.1 200 OK");
            xml.WriteEndElement();
            xml.WriteEndElement();
        }

        static void Main(string[] args)
        {
            if (args.Length < 1) { Console.Error.WriteLine("Usage: WebDavServer.exe <folder> [port] [user password]"); return; }
            int port = args.Length > 1 ? int.Parse(args[1]) : 8080;
            var server = new Server(args[0], port, args.Length > 3 ? args[2] : null, args.Length > 3 ? args[3] : null);
            server.Start();
            Console.WriteLine("Serving {0} at http://127.0.0.1:{1}/ (Ctrl+C stops)", server.root, port);
            System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite);
        }
    }
}
