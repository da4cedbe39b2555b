// STAND-IN for the archive client's failed-entry calls, which the Visual Basic program uses
// unqualified. The archive's failedentries.txt holds one entry a line, tab-separated: time (Unix
// seconds, UTC), source, port, error, user, comment.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using DbArchiveLib;

namespace DbArchive
{
    public class FailedEntry
    {
        public long eTime;
        public string source = "";
        public string port = "";
        public string errorStr = "";
        public string archUser = "";
        public string comment = "";
    }

    [Microsoft.VisualBasic.CompilerServices.StandardModule]
    public static class FailedEntries
    {
        // The last loaded list: each entry's line number in the file and its fields.
        static readonly List<KeyValuePair<int, string[]>> s_loaded = new List<KeyValuePair<int, string[]>>();

        static string FileOf(string connection, out string error)
        {
            int colon = connection.LastIndexOf(':');
            int port;
            if (colon < 0 || !int.TryParse(connection.Substring(colon + 1), out port)) port = 0;
            error = DbArchiveClient.Connect(colon < 0 ? connection : connection.Substring(0, colon), port);
            return Path.Combine(DbArchiveClient.Root, "failedentries.txt");
        }

        public static string GetFailedEntryMessages(string connection, int max)
        {
            string error;
            string file = FileOf(connection, out error);
            if (error != null) return error;
            s_loaded.Clear();
            if (!File.Exists(file)) return "OK";
            string[] lines = File.ReadAllLines(file);
            for (int i = 0; i < lines.Length && s_loaded.Count < max; i++)
                if (lines[i].Trim() != "")
                    s_loaded.Add(new KeyValuePair<int, string[]>(i, lines[i].Split('\t')));
            return "OK";
        }

        public static int GetFailedEntryMessageCount()
        {
            return s_loaded.Count;
        }

        public static int GetFailedEntryMessageN(int i, FailedEntry entry)
        {
            if (i < 0 || i >= s_loaded.Count) return 0;
            string[] f = s_loaded[i].Value;
            Func<int, string> field = n => n < f.Length ? f[n] : "";
            entry.eTime = long.Parse(field(0));
            entry.source = field(1);
            entry.port = field(2);
            entry.errorStr = field(3);
            entry.archUser = field(4);
            entry.comment = field(5);
            return 1;
        }

        /// <summary>
        /// Removes the given positions of the last loaded list from the archive's file.
        /// </summary>
        public static string DeleteFEMessages(string connection, int[] positions)
        {
            string error;
            string file = FileOf(connection, out error);
            if (error != null) return error;
            if (positions.Any(p => p < 0 || p >= s_loaded.Count)) return "Unknown failed entry position";
            HashSet<int> gone = new HashSet<int>(positions.Select(p => s_loaded[p].Key));
            string[] lines = File.ReadAllLines(file);
            File.WriteAllLines(file, lines.Where((line, n) => !gone.Contains(n)));
            return "OK";
        }

        public static DateTime ConvDate(long eTime)
        {
            return DateTimeOffset.FromUnixTimeSeconds(eTime).LocalDateTime;
        }
    }
}
