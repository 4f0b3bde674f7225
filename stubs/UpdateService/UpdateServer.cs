// Stand-in for the online-update web service of the updater (006, Nova.ApplicationUpdate).
// It serves the files of a folder in the protocol the updater speaks:
//   GET <url>?app=<id>&guid=<session>&BI=..&Token=..             file list, one line per file
//        "name;dd.MM.yyyy HH:mm:ss;version;size" (lines joined by CR LF, none after the last), with the
//        headers TimeCompare (UTC when the request asks for it, else local time), FileTransport (ZIP when
//        the request asks for it and the service has a zip password, else PLAIN) and FireEvents (1).
//   GET <url>&event=<name>                                       an event (GetSettings, DownloadBegin,
//        DownloadComplete, UnzipComplete, UpdateComplete, UpdateError): answered 200 and logged.
//   GET <url>&FNAME=<name>.download                              the file, plain or as a zip holding the
//        one file under its own name, encrypted with the zip password.
// The files of application <id> are those under <folder>/<id>/ (names relative, separated by "/").
// Status 700 (a notice for the user): no application <id> is served here. Status 701: the request
// names a file that the application folder does not hold, or an unknown event.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using Ionic.Zip;

namespace UpdateService
{
    public class UpdateServer : IDisposable
    {
        private static readonly string[] Events = { "GetSettings", "DownloadBegin", "DownloadComplete", "UnzipComplete", "UpdateComplete", "UpdateError" };

        private readonly string _root;
        private readonly string _zipPassword;
        private readonly HttpListener _listener = new HttpListener();
        private readonly Dictionary<string, Tuple<DateTime, byte[]>> _zips = new Dictionary<string, Tuple<DateTime, byte[]>>();
        private readonly List<string> _log = new List<string>();

        public UpdateServer(string folder, string zipPassword)
        {
            _root = Path.GetFullPath(folder);
            _zipPassword = string.IsNullOrEmpty(zipPassword) ? null : zipPassword;
        }

        public int Port { get; private set; }

        /// <summary>The requests answered so far, one line each ("event GetSettings", "list 2", "file a.dll zip", "701 ...").</summary>
        public string[] Log { get { lock (_log) return _log.ToArray(); } }

        public void Start(int port)
        {
            Port = port;
            _listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            _listener.Start();
            _listener.BeginGetContext(OnContext, null);
        }

        public void Dispose()
        {
            if (_listener.IsListening) _listener.Stop();
            _listener.Close();
        }

        private void OnContext(IAsyncResult ar)
        {
            HttpListenerContext ctx;
            try { ctx = _listener.EndGetContext(ar); }
            catch (Exception) { return; } // stopped
            try { _listener.BeginGetContext(OnContext, null); } catch (Exception) { }
            try { Answer(ctx.Request, ctx.Response); }
            catch (Exception ex)
            {
                Record("500 " + ex);
                try { Send(ctx.Response, 500, "Internal Server Error", ex.Message); } catch (Exception) { ctx.Response.Abort(); }
            }
        }

        private void Record(string line)
        {
            lock (_log) _log.Add(line);
            Console.WriteLine(line);
        }

        private void Answer(HttpListenerRequest request, HttpListenerResponse response)
        {
            var query = request.QueryString;
            string app = query["app"] ?? "";
            string appDir = app.Length == 0 || app.IndexOfAny(new[] { '/', '\\' }) >= 0 || app == ".." ? null : Path.Combine(_root, app);
            if (appDir == null || !Directory.Exists(appDir))
            {
                Record("700 app " + app);
                Send(response, 700, "Unknown application", "No updates are offered for the application \"" + app + "\".");
                return;
            }
            bool utc = string.Equals(request.Headers["TimeCompare"], "UTC", StringComparison.OrdinalIgnoreCase);
            bool zip = _zipPassword != null && string.Equals(request.Headers["FileTransport"], "ZIP", StringComparison.OrdinalIgnoreCase);
            response.AddHeader("TimeCompare", utc ? "UTC" : "LOCAL");
            response.AddHeader("FileTransport", zip ? "ZIP" : "PLAIN");
            response.AddHeader("FireEvents", "1");

            string ev = query["event"];
            string fname = query["FNAME"];
            if (ev != null)
            {
                if (!Events.Contains(ev))
                {
                    Record("701 event " + ev);
                    Send(response, 701, "Unknown event", "Unknown event \"" + ev + "\".");
                    return;
                }
                Record("event " + ev + " " + query["guid"]);
                Send(response, 200, "OK", "");
            }
            else if (fname != null)
            {
                string name = fname.EndsWith(".download", StringComparison.Ordinal) ? fname.Substring(0, fname.Length - ".download".Length) : fname;
                string path = Path.GetFullPath(Path.Combine(appDir, name.Replace('/', Path.DirectorySeparatorChar)));
                if (!path.StartsWith(Path.GetFullPath(appDir) + Path.DirectorySeparatorChar, StringComparison.Ordinal) || !File.Exists(path))
                {
                    Record("701 file " + name);
                    Send(response, 701, "File not found", "The file \"" + name + "\" is not part of the update.");
                    return;
                }
                Record("file " + name + (zip ? " zip" : " plain"));
                byte[] data = zip ? ZipOf(path) : File.ReadAllBytes(path);
                response.StatusCode = 200;
                response.ContentType = "application/octet-stream";
                response.ContentLength64 = data.Length;
                response.OutputStream.Write(data, 0, data.Length);
                response.OutputStream.Close();
            }
            else
            {
                var lines = new List<string>();
                foreach (string path in Directory.GetFiles(appDir, "*", SearchOption.AllDirectories).OrderBy(p => p, StringComparer.Ordinal))
                {
                    string name = path.Substring(appDir.Length).TrimStart(Path.DirectorySeparatorChar).Replace(Path.DirectorySeparatorChar, '/');
                    DateTime time = utc ? File.GetLastWriteTimeUtc(path) : File.GetLastWriteTime(path);
                    long size = zip ? ZipOf(path).Length : new FileInfo(path).Length;
                    lines.Add(name + ";" + time.ToString("dd.MM.yyyy HH:mm:ss", CultureInfo.InvariantCulture) + ";" + VersionOf(path) + ";" + size);
                }
                Record("list " + lines.Count);
                Send(response, 200, "OK", string.Join("\r\n", lines));
            }
        }

        private static string VersionOf(string path)
        {
            string ext = Path.GetExtension(path).ToLowerInvariant();
            if (ext != ".exe" && ext != ".dll") return "";
            try { return FileVersionInfo.GetVersionInfo(path).FileVersion ?? ""; }
            catch (Exception) { return ""; }
        }

        /// <summary>The file as a zip holding one entry under the file's own name, encrypted with the zip password;
        /// made once per file and write time, so the size in the list is the size of the download.</summary>
        private byte[] ZipOf(string path)
        {
            DateTime time = File.GetLastWriteTimeUtc(path);
            lock (_zips)
            {
                Tuple<DateTime, byte[]> cached;
                if (_zips.TryGetValue(path, out cached) && cached.Item1 == time) return cached.Item2;
                using (var zip = new ZipFile())
                using (var ms = new MemoryStream())
                {
                    zip.Password = _zipPassword;
                    zip.Encryption = EncryptionAlgorithm.PkzipWeak;
                    var entry = zip.AddEntry(Path.GetFileName(path), File.ReadAllBytes(path));
                    entry.LastModified = File.GetLastWriteTime(path);
                    zip.Save(ms);
                    var bytes = ms.ToArray();
                    _zips[path] = Tuple.Create(time, bytes);
                    return bytes;
                }
            }
        }

        private static void Send(HttpListenerResponse response, int status, string description, string body)
        {
            byte[] data = Encoding.UTF8.GetBytes(body);
            response.StatusCode = status;
            response.StatusDescription = description;
            response.ContentType = "text/plain; charset=utf-8";
            response.ContentLength64 = data.Length;
            response.OutputStream.Write(data, 0, data.Length);
            response.OutputStream.Close();
        }
    }
}
