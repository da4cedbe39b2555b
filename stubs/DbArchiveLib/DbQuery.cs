// STAND-IN for the archive server's client library (DbArchiveLib) and the server behind it, which
// can't be had. The folder named by the environment variable DBARCHIVE_ROOT plays the archive:
// blobs/<blob>/ holds a document's side files, in name order.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;

namespace DbArchiveLib
{
    public class DbArchiveClient
    {
        public enum ViewerClass { ImageViewer = 0, WebBrowser = 1, TextBox = 2 }

        internal static string Root { get { return Environment.GetEnvironmentVariable("DBARCHIVE_ROOT") ?? ""; } }

        /// <summary>
        /// Returns null when the server can be reached, else the error text.
        /// </summary>
        internal static string Connect(string server, int port)
        {
            if (string.IsNullOrEmpty(server) || port <= 0 || !Directory.Exists(Root))
                return "Cannot connect to server " + server + ":" + port;
            return null;
        }
    }

    public class DbQuery
    {
        static readonly string CacheRoot = Path.Combine(Path.GetTempPath(), "DbArchiveCache");
        string m_lasterror = "";
        string m_lastcache = null;

        public string LastErrorMessage { get { return m_lasterror; } }

        public BlobContainer GetBLOBContainer(string server, int port, string username, string password, int blob)
        {
            if (string.IsNullOrEmpty(username)) return Fail("Login failed for user " + username);
            return Fetch(server, port, blob);
        }

        public BlobContainer GetBLOBContainer(string server, int port, int sid, int blob)
        {
            if (sid <= 0) return Fail("Invalid session " + sid);
            return Fetch(server, port, blob);
        }

        /// <summary>
        /// Removes every cached document but the last one fetched.
        /// </summary>
        public void PurgeUnusedCache()
        {
            if (!Directory.Exists(CacheRoot)) return;
            foreach (string dir in Directory.GetDirectories(CacheRoot))
                if (dir != m_lastcache) Directory.Delete(dir, true);
        }

        BlobContainer Fail(string message)
        {
            m_lasterror = message;
            return null;
        }

        BlobContainer Fetch(string server, int port, int blob)
        {
            string error = DbArchiveClient.Connect(server, port);
            if (error != null) return Fail(error);
            string source = Path.Combine(DbArchiveClient.Root, "blobs", blob.ToString());
            if (!Directory.Exists(source)) return Fail("Document " + blob + " not found");
            string cache = Path.Combine(CacheRoot, blob.ToString());
            Directory.CreateDirectory(cache);
            List<string> sides = new List<string>();
            foreach (string file in Directory.GetFiles(source).OrderBy(f => f, StringComparer.Ordinal))
            {
                string cached = Path.Combine(cache, Path.GetFileName(file));
                File.Copy(file, cached, true);
                sides.Add(cached);
            }
            m_lastcache = cache;
            m_lasterror = "";
            return new BlobContainer(sides);
        }
    }

    public class BlobContainer
    {
        readonly List<string> m_sides;
        string m_lasterror = "";

        internal BlobContainer(List<string> sides) { m_sides = sides; }

        public int SidesCount { get { return m_sides.Count; } }
        public string FileExtension { get { return m_sides.Count == 0 ? "" : Path.GetExtension(m_sides[0]).ToLowerInvariant(); } }
        public int Type { get { return Viewer(); } }
        public string LastErrorMessage { get { return m_lasterror; } }

        /// <summary>
        /// The viewer that shows the document, from its file extension; -1 when none fits.
        /// </summary>
        public int Viewer()
        {
            switch (FileExtension)
            {
                case ".tif": case ".tiff": case ".png": case ".jpg": case ".jpeg": case ".bmp": case ".gif":
                    return (int)DbArchiveClient.ViewerClass.ImageViewer;
                case ".txt": return (int)DbArchiveClient.ViewerClass.TextBox;
                case ".htm": case ".html": return (int)DbArchiveClient.ViewerClass.WebBrowser;
                default: return -1;
            }
        }

        /// <summary>
        /// Side 2k-1 is the front and side 2k the back of page k; bFront tells which side npos is.
        /// </summary>
        public Page GetBlobPage(int type, string fileExtension, int npos, ref bool bFront)
        {
            if (npos < 1 || npos > m_sides.Count)
            {
                m_lasterror = "Side " + npos + " is not in the document";
                return null;
            }
            bFront = npos % 2 == 1;
            int front = npos - (bFront ? 1 : 2);
            Page page = new Page();
            page.FrontFileName = m_sides[front];
            page.FrontRotation = RotationOf(m_sides[front]);
            if (front + 1 < m_sides.Count)
            {
                page.BackFileName = m_sides[front + 1];
                page.BackRotation = RotationOf(m_sides[front + 1]);
            }
            return page;
        }

        static int RotationOf(string file)
        {
            Match m = Regex.Match(Path.GetFileNameWithoutExtension(file), "_r(90|180|270)$");
            return m.Success ? int.Parse(m.Groups[1].Value) : 0;
        }
    }

    public class Page
    {
        public string FrontFileName { get; set; }
        public string BackFileName { get; set; }
        public int FrontRotation { get; set; }
        public int BackRotation { get; set; }
    }
}
