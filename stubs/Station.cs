// Stand-in: the fax station's folder on disk, shared by every program and every stand-in.
// The environment variable SFW_STATION names it; by default it is ~/.sfwstation.
using System;
using System.IO;

namespace StandIns
{
    internal static class Station
    {
        public const string Variable = "SFW_STATION";

        /// <summary>The station folder, created when absent.</summary>
        public static string Root
        {
            get
            {
                string root = Environment.GetEnvironmentVariable(Variable);
                if (string.IsNullOrEmpty(root))
                {
                    root = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".sfwstation");
                }
                Directory.CreateDirectory(root);
                return root;
            }
        }

        /// <summary>A sub-folder of the station folder (send, recv, spool, outbox, inbox, …), created when absent.</summary>
        public static string Folder(string name)
        {
            string folder = Path.Combine(Root, name);
            Directory.CreateDirectory(folder);
            return folder;
        }

        /// <summary>Callers pass names ending in Chr(0): the string is cut at the first NUL.</summary>
        public static string Clean(string text)
        {
            if (text == null)
            {
                return "";
            }
            int nul = text.IndexOf('\0');
            return nul < 0 ? text : text.Substring(0, nul);
        }
    }
}
