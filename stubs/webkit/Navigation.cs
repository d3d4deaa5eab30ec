// Stand-in browser engine for Mono's WebBrowser control: fetches pages over HTTP, no rendering.
// Navigation.Go(url) fetches the page on a worker thread and completes it on the UI thread.
using System;
using System.IO;
using System.Net;
using System.Text;
using System.Threading;
using Mono.WebBrowser;
using Mono.WebBrowser.DOM;

namespace Mono.WebKit
{
    /// <summary>
    /// Go bumps serial and fetches the url with WebRequest on a thread-pool thread. It posts the
    /// Document back through the owner, which completes it only if no later Go has started and
    /// Shutdown has not run. Fetch turns a bad url, an HTTP error status or another exception into
    /// an error page instead of throwing. Stop throws, so a running fetch is only superseded, never
    /// cancelled.
    /// </summary>
    class Navigation : INavigation
    {
        readonly WebBrowser owner;
        int serial;     // only the latest navigation completes

        internal Navigation(WebBrowser owner)
        {
            this.owner = owner;
        }

        // Mono's WebBrowser passes Uri.ToString() (unescaped) or the string given to Navigate.
        public void Go(string url)
        {
            owner.CaptureContext();
            int id = Interlocked.Increment(ref serial);
            ThreadPool.QueueUserWorkItem(delegate {
                Document doc = Fetch(url);
                owner.Post(delegate {
                    if (!owner.shutDown && id == Volatile.Read(ref serial)) owner.Complete(doc);
                });
            });
        }

        static Document Fetch(string url)
        {
            Uri uri;
            try { uri = new Uri(url); }
            catch (System.Exception e) { return ErrorPage(url, e.Message); }   // null or not a url
            string absolute = uri.AbsoluteUri;   // re-escaped: spaces, quotes, non-ASCII
            if (uri.Scheme == "about") return new Document(absolute, "");
            try {
                WebRequest request = WebRequest.Create(absolute);
                using (WebResponse response = request.GetResponse())
                    return new Document(response.ResponseUri.AbsoluteUri, ReadBody(response));
            } catch (WebException e) {
                string message = e.Message;
                HttpWebResponse http = e.Response as HttpWebResponse;
                if (http != null) {
                    message = "HTTP " + (int) http.StatusCode + " " + http.StatusDescription;
                    http.Close();
                }
                return ErrorPage(absolute, message);
            } catch (System.Exception e) {
                return ErrorPage(absolute, e.Message);
            }
        }

        // Decodes the body with the charset of Content-Type (UTF-8 when none or unknown).
        static string ReadBody(WebResponse response)
        {
            byte[] bytes;
            using (Stream stream = response.GetResponseStream())
            using (MemoryStream buffer = new MemoryStream()) {
                stream.CopyTo(buffer);
                bytes = buffer.ToArray();
            }
            // Only the Content-Type header picks the charset; unlike a browser engine, this
            // ignores a meta charset tag inside the page.
            Encoding encoding = CharsetOf(response.ContentType) ?? Encoding.UTF8;
            byte[] bom = encoding.GetPreamble();
            int skip = bom.Length > 0 && bytes.Length >= bom.Length && StartsWith(bytes, bom) ? bom.Length : 0;
            return encoding.GetString(bytes, skip, bytes.Length - skip);
        }

        static Encoding CharsetOf(string contentType)
        {
            if (contentType == null) return null;
            foreach (string part in contentType.Split(';')) {
                string p = part.Trim();
                if (!p.StartsWith("charset=", StringComparison.OrdinalIgnoreCase)) continue;
                try { return Encoding.GetEncoding(p.Substring(8).Trim().Trim('"', '\'')); }
                catch (ArgumentException) { return null; }
            }
            return null;
        }

        static bool StartsWith(byte[] bytes, byte[] prefix)
        {
            for (int i = 0; i < prefix.Length; i++)
                if (bytes[i] != prefix[i]) return false;
            return true;
        }

        // A failed fetch still completes, with this page as its document.
        static Document ErrorPage(string url, string message)
        {
            string html = "<html><head><title>Navigation failed</title></head><body>\n"
                + "<h1>Navigation failed</h1>\n"
                + "<p>" + WebUtility.HtmlEncode(url) + "</p>\n"
                + "<p>" + WebUtility.HtmlEncode(message) + "</p>\n"
                + "</body></html>\n";
            Uri uri;
            return new Document(Uri.TryCreate(url, UriKind.Absolute, out uri) ? uri.AbsoluteUri : "about:blank", html);
        }

        // Not implemented.
        public bool CanGoBack { get { throw Stub.NotImplemented(); } }
        public bool CanGoForward { get { throw Stub.NotImplemented(); } }
        public int HistoryCount { get { throw Stub.NotImplemented(); } }
        public bool Back() { throw Stub.NotImplemented(); }
        public bool Forward() { throw Stub.NotImplemented(); }
        public void Home() { throw Stub.NotImplemented(); }
        public void Reload() { throw Stub.NotImplemented(); }
        public void Reload(ReloadOption option) { throw Stub.NotImplemented(); }
        public void Stop() { throw Stub.NotImplemented(); }
        public void Go(int index) { throw Stub.NotImplemented(); }
        public void Go(int index, bool relative) { throw Stub.NotImplemented(); }
        public void Go(string url, LoadFlags flags) { throw Stub.NotImplemented(); }
    }
}
