// Stand-in (part of FaxStation): the fax station's state, queue and logs, kept in the station folder
// and shared by every program and process, and the line that transmits and receives.
//   station.txt   "<status> <next document id> <id in transmission or 0> <its start, ticks>";
//                 status 0 stopped, 501 idle, 506 transmitting
//   queue.txt     one job a line, oldest first: id, date/time, send name, number, spooled file
//   log.txt       one entry a line, oldest first: id, type (0 send, 1 receive), result, date/time,
//                 name, number, file (fields tab-separated, UTF-8)
//   station.lock  exists while one process reads or changes them
//   spool/ queued copies, outbox/ transmitted faxes, inbox/ a file put here is received, recv/ received faxes
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;
using System.Threading;

namespace StandIns
{
    public partial class FaxStation
    {
        private const string QueueFile = "queue.txt", LogFile = "log.txt", StateFile = "station.txt";
        private const string DateFormat = "yyyy/MM/dd HH:mm:ss";

        /// <summary>Runs work holding the station's lock file (a lock left for 5 s by a dead process is broken).</summary>
        private static T Locked<T>(Func<T> work)
        {
            string path = Path.Combine(Station.Root, "station.lock");
            while (true)
            {
                try
                {
                    new FileStream(path, FileMode.CreateNew).Dispose();
                    break;
                }
                catch (IOException)
                {
                    if (DateTime.UtcNow - File.GetLastWriteTimeUtc(path) > TimeSpan.FromSeconds(5)) File.Delete(path);
                    Thread.Sleep(10);
                }
            }
            try
            {
                return work();
            }
            finally
            {
                File.Delete(path);
            }
        }

        private static string ReadText(string name)
        {
            string path = Path.Combine(Station.Root, name);
            return File.Exists(path) ? File.ReadAllText(path) : "";
        }

        private static List<string[]> ParseList(string text)
        {
            List<string[]> list = new List<string[]>();
            foreach (string line in text.Split('\n'))
            {
                if (line.Length > 0) list.Add(line.Split('\t'));
            }
            return list;
        }

        private static List<string[]> ReadList(string name)
        {
            return ParseList(ReadText(name));
        }

        private static void WriteList(string name, List<string[]> list)
        {
            StringBuilder text = new StringBuilder();
            foreach (string[] fields in list)
            {
                text.Append(string.Join("\t", fields)).Append('\n');
            }
            File.WriteAllText(Path.Combine(Station.Root, name), text.ToString(), new UTF8Encoding(false));
        }

        private static long[] ReadState()
        {
            string[] fields = ReadText(StateFile).Split(new char[] { ' ', '\n' }, StringSplitOptions.RemoveEmptyEntries);
            return fields.Length < 4 ? new long[] { MSG_NOMONITOR, 1, 0, 0 } : Array.ConvertAll(fields, long.Parse);
        }

        private static void WriteState(long[] state)
        {
            File.WriteAllText(Path.Combine(Station.Root, StateFile), string.Join(" ", Array.ConvertAll(state, n => n.ToString())) + "\n");
        }

        private static void AddLog(string id, int type, int result, string name, string number, string file)
        {
            List<string[]> list = ReadList(LogFile);
            list.Add(new string[] { id, type.ToString(), result.ToString(), DateTime.Now.ToString(DateFormat, CultureInfo.InvariantCulture), name, number, file });
            WriteList(LogFile, list);
        }

        /// <summary>
        /// One step of the line while the station runs: a transmission ends a second after it
        /// started (the spooled fax goes to the outbox, the job to the send log); otherwise files
        /// in the inbox arrive in the receive log, and the oldest job that is due starts.
        /// </summary>
        private static void LineStep()
        {
            long[] state = ReadState();
            if (state[0] == MSG_NOMONITOR) return;
            List<string[]> queue = ReadList(QueueFile);
            if (state[2] != 0)
            {
                if (DateTime.Now.Ticks - state[3] < TimeSpan.TicksPerSecond) return;
                int i = queue.FindIndex(f => f[0] == state[2].ToString());
                if (i >= 0)
                {
                    string[] job = queue[i];
                    string sent = Path.Combine(Station.Folder("outbox"), Path.GetFileName(job[4]));
                    bool spooled = File.Exists(job[4]);
                    if (spooled)
                    {
                        File.Copy(job[4], sent, true);
                        File.Delete(job[4]);
                    }
                    AddLog(job[0], 0, spooled ? SFWER_SUCCESS : SFWER_READFAIL, job[2], job[3], spooled ? sent : job[4]);
                    queue.RemoveAt(i);
                    WriteList(QueueFile, queue);
                }
                state[0] = MSG_WAIT;
                state[2] = 0;
            }
            else
            {
                foreach (string file in Directory.GetFiles(Station.Folder("inbox")))
                {
                    // A file still being written (changed in the last second) waits for the next step.
                    if (DateTime.UtcNow - File.GetLastWriteTimeUtc(file) > TimeSpan.FromSeconds(1))
                    {
                        string id = (state[1]++).ToString();
                        string received = Path.Combine(Station.Folder("recv"), id + "_" + Path.GetFileName(file));
                        File.Move(file, received);
                        AddLog(id, 1, SFWER_SUCCESS, Path.GetFileNameWithoutExtension(file), "", received);
                    }
                }
                string[] next = queue.Find(f => DateTime.ParseExact(f[1], DateFormat, CultureInfo.InvariantCulture) <= DateTime.Now);
                if (next != null)
                {
                    state[0] = MSG_TX_FAX;
                    state[2] = long.Parse(next[0]);
                    state[3] = DateTime.Now.Ticks;
                }
            }
            WriteState(state);
        }
    }
}
