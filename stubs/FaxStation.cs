// Stand-in for the fax SDK's fax station control (coclass STARFAXClass, CLSID 682EA883-…, interface
// _DSFW95, events _DSFW95Events), which drives a fax modem through the station's host program and a
// fax printer driver. Here the station is the station folder on disk (FaxStation.Line.cs), its line is
// a timer in each component, and the printer renders what the Win32 stand-in recorded (FaxStation.Printer.cs).
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Text.RegularExpressions;
using System.Threading;
using SFW95Lib;

namespace StandIns
{
    [Guid("682EA883-92C3-11CF-85CD-0000E8CD7025"), ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public partial class FaxStation : _DSFW95, IConnectionPointContainer, IConnectionPoint
    {
        private const short SFWER_SUCCESS = 0, SFWER_PARAMETER = -2, SFWER_ALREADY_EXEC = -3, SFWER_NODATA = -6, SFWER_USED = -7,
            SFWER_READFAIL = -8, SFWER_WRITEFAIL = -10, SFWER_NOMONITOR = -11, SFWER_TXCOPYSRC = -30, SFWER_TXCOPYDOC = -31,
            SFWER_TXCOPYLNKSRC = -32, SFWER_TXCOPYLNKCVR = -33, SFWER_TXCOPYLNKDOC = -34, SFWER_TXCOPYLNK = -35;
        private const short MSG_NOMONITOR = 0, MSG_WAIT = 501, MSG_TX_FAX = 506, MSG_STOPED = 509;

        private readonly object gate = new object();
        private readonly List<_DSFW95Events> sinks = new List<_DSFW95Events>();
        private readonly Timer timer;
        private SynchronizationContext context;
        private bool watching;
        private string seenQueue, seenLog;
        private HashSet<string> seenLogIds;
        private string[] que, log;

        public FaxStation()
        {
            // The line: every half second, whether or not events are checked. The timer holds the
            // component weakly, so a component nobody holds any more is finalized and stops it.
            timer = new Timer(OnTick, new WeakReference(this), 500, 500);
        }

        ~FaxStation()
        {
            timer.Dispose();
        }

        public short MonExec(short mode)
        {
            return Locked(() =>
            {
                long[] state = ReadState();
                if (state[0] != MSG_NOMONITOR) return SFWER_ALREADY_EXEC;
                state[0] = MSG_WAIT;
                WriteState(state);
                return SFWER_SUCCESS;
            });
        }

        /// <summary>Stops the station; a job in transmission stays queued.</summary>
        public short MonExit()
        {
            return Locked(() =>
            {
                long[] state = ReadState();
                if (state[0] == MSG_NOMONITOR) return SFWER_NOMONITOR;
                state[0] = MSG_NOMONITOR;
                state[2] = 0;
                WriteState(state);
                return SFWER_SUCCESS;
            });
        }

        public short MonStatus()
        {
            return (short)Locked(ReadState)[0];
        }

        /// <summary>Aborts the transmission in progress: the job goes to the send log with result MSG_STOPED.</summary>
        public short FaxBreak()
        {
            return Locked(() =>
            {
                long[] state = ReadState();
                if (state[0] == MSG_NOMONITOR) return SFWER_NOMONITOR;
                if (state[2] == 0) return SFWER_NODATA;
                List<string[]> queue = ReadList(QueueFile);
                int i = queue.FindIndex(f => f[0] == state[2].ToString());
                if (i >= 0)
                {
                    AddLog(queue[i][0], 0, MSG_STOPED, queue[i][2], queue[i][3], queue[i][4]);
                    queue.RemoveAt(i);
                    WriteList(QueueFile, queue);
                }
                state[0] = MSG_WAIT;
                state[2] = 0;
                WriteState(state);
                return SFWER_SUCCESS;
            });
        }

        /// <summary>
        /// Queues a fax: the file is copied into the spool under a new document id (for a link file,
        /// also the cover and document it names, and the spooled link names the copies). An empty
        /// DateTime sends at once, otherwise not before that time.
        /// </summary>
        public short FaxSendEx(string SendName, string FileName, string TelNumber, string DateTime)
        {
            string name = Field(SendName), file = Native(FileName), tel = Field(TelNumber), when = Station.Clean(DateTime).Trim();
            System.DateTime due = System.DateTime.Now;
            if (file.Length == 0 || !Regex.IsMatch(tel, @"^[-0-9 ()+#*,]*[0-9][-0-9 ()+#*,]*$")
                || (when.Length > 0 && !System.DateTime.TryParse(when, out due)))
            {
                return SFWER_PARAMETER;
            }
            if (!File.Exists(file)) return SFWER_TXCOPYSRC;
            string[] link = File.ReadAllText(file).StartsWith(DocumentImages.LinkHeader) ? File.ReadAllLines(file) : new string[1];
            if (link.Length == 2 || link.Length > 3) return SFWER_TXCOPYLNK;
            for (int i = 1; i < link.Length; i++)
            {
                link[i] = Native(link[i]);
                if (!File.Exists(link[i])) return i == 1 ? SFWER_TXCOPYLNKCVR : SFWER_TXCOPYLNKDOC;
            }
            return Locked(() =>
            {
                long[] state = ReadState();
                long id = state[1]++;
                string spool = Station.Folder("spool"), spooled = Path.Combine(spool, id + "_" + Path.GetFileName(file));
                try
                {
                    File.Copy(file, spooled, true);
                    for (int i = 1; i < link.Length; i++)
                    {
                        File.Copy(link[i], link[i] = Path.Combine(spool, id + "_" + i + "_" + Path.GetFileName(link[i])), true);
                    }
                    if (link.Length > 1) File.WriteAllLines(spooled, link);
                }
                catch (IOException)
                {
                    return link.Length > 1 ? SFWER_TXCOPYLNKSRC : SFWER_TXCOPYDOC;
                }
                WriteState(state);
                List<string[]> queue = ReadList(QueueFile);
                queue.Add(new string[] { id.ToString(), due.ToString(DateFormat, System.Globalization.CultureInfo.InvariantCulture), name, tel, spooled });
                WriteList(QueueFile, queue);
                return SFWER_SUCCESS;
            });
        }

        public short QueCount()
        {
            return (short)Locked(() => ReadList(QueueFile)).Count;
        }

        /// <summary>Reads queue entry nQue (0 the newest) for the Que* properties; -1 for a bad index.</summary>
        public int QueReadEx(short nQue)
        {
            que = Entry(QueueFile, nQue);
            return que == null ? -1 : int.Parse(que[0]);
        }

        public short QueDeleteEx(int lDocID)
        {
            return Delete(QueueFile, lDocID);
        }

        public short LogCount()
        {
            return (short)Locked(() => ReadList(LogFile)).Count;
        }

        /// <summary>Reads log entry nLog (0 the newest) for the Log* properties; -1 for a bad index.</summary>
        public int LogReadEx(short nLog)
        {
            log = Entry(LogFile, nLog);
            return log == null ? -1 : int.Parse(log[0]);
        }

        public short LogDeleteEx(int lDocID)
        {
            return Delete(LogFile, lDocID);
        }

        public short LogType { get { return log == null ? (short)0 : short.Parse(log[1]); } }
        public short LogResult { get { return log == null ? (short)0 : short.Parse(log[2]); } }
        public string LogDateTime { get { return log == null ? "" : log[3]; } }
        public string LogSendName { get { return log == null ? "" : log[4]; } }
        public string LogTelNumber { get { return log == null ? "" : log[5]; } }
        public string LogFileName { get { return log == null ? "" : log[6]; } }
        public string QueDateTime { get { return que == null ? "" : que[1]; } }
        public string QueSendName { get { return que == null ? "" : que[2]; } }
        public string QueTelNumber { get { return que == null ? "" : que[3]; } }
        public string QueFileName { get { return que == null ? "" : que[4]; } }

        /// <summary>
        /// From now on QueRenewal, LogRenewal and EndConnection are raised, on the thread (its
        /// SynchronizationContext) that calls this; changes already made are not reported.
        /// </summary>
        public void EventCheckStart()
        {
            lock (gate)
            {
                context = SynchronizationContext.Current;
                seenLog = Locked(() =>
                {
                    seenQueue = ReadText(QueueFile);
                    return ReadText(LogFile);
                });
                seenLogIds = new HashSet<string>(ParseList(seenLog).ConvertAll(f => f[0]));
                watching = true;
            }
        }

        public void EventCheckEnd()
        {
            watching = false;
        }

        private static void OnTick(object component)
        {
            FaxStation station = ((WeakReference)component).Target as FaxStation;
            if (station != null) station.Tick();
        }

        private void Tick()
        {
            if (!Monitor.TryEnter(gate)) return;
            try
            {
                string queue = null;
                string logText = Locked(() =>
                {
                    LineStep();
                    queue = ReadText(QueueFile);
                    return ReadText(LogFile);
                });
                if (watching && queue != seenQueue)
                {
                    seenQueue = queue;
                    Raise(sink => sink.QueRenewal());
                }
                if (watching && logText != seenLog)
                {
                    seenLog = logText;
                    foreach (string[] entry in ParseList(logText))
                    {
                        if (seenLogIds.Add(entry[0]) && entry[1] == "0")
                        {
                            int result = int.Parse(entry[2]);
                            Raise(sink => sink.EndConnection(result));
                        }
                    }
                    Raise(sink => sink.LogRenewal());
                }
            }
            catch (Exception)
            {
                // An exception on the timer's thread would end the program; the next tick tries again.
            }
            finally
            {
                Monitor.Exit(gate);
            }
        }

        private void Raise(Action<_DSFW95Events> call)
        {
            _DSFW95Events[] targets;
            lock (sinks)
            {
                targets = sinks.FindAll(sink => sink != null).ToArray();
            }
            SendOrPostCallback deliver = delegate
            {
                foreach (_DSFW95Events sink in targets)
                {
                    if (watching) call(sink);
                }
            };
            if (context != null) context.Post(deliver, null);
            else deliver(null);
        }

        private static string[] Entry(string name, short index)
        {
            List<string[]> list = Locked(() => ReadList(name));
            return index >= 0 && index < list.Count ? list[list.Count - 1 - index] : null;
        }

        /// <summary>Removes entry id from the queue (with its spooled file; not while in transmission) or the log.</summary>
        private static short Delete(string name, int id)
        {
            return Locked(() =>
            {
                List<string[]> list = ReadList(name);
                int i = list.FindIndex(f => f[0] == id.ToString());
                if (i < 0) return SFWER_NODATA;
                if (name == QueueFile)
                {
                    if (ReadState()[2] == id) return SFWER_USED;
                    File.Delete(list[i][4]);
                }
                list.RemoveAt(i);
                WriteList(name, list);
                return SFWER_SUCCESS;
            });
        }

        /// <summary>A clean string for one field of a queue or log line.</summary>
        private static string Field(string text)
        {
            return Regex.Replace(Station.Clean(text), "[\t\r\n]", " ");
        }

        /// <summary>A file name as this system writes it: backslashes become the separator.</summary>
        private static string Native(string path)
        {
            path = Station.Clean(path).Trim();
            return Path.DirectorySeparatorChar == '/' ? path.Replace('\\', '/') : path;
        }

        void IConnectionPointContainer.EnumConnectionPoints(out IEnumConnectionPoints ppEnum) => throw new NotImplementedException();

        void IConnectionPointContainer.FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            // For any other interface ID this hands back null and reports success, where COM's
            // FindConnectionPoint fails with CONNECT_E_NOCONNECTION, so a caller asking for
            // another event interface gets a null point instead of an error.
            ppCP = riid == typeof(_DSFW95Events).GUID ? this : null;
        }

        void IConnectionPoint.GetConnectionInterface(out Guid pIID) { pIID = typeof(_DSFW95Events).GUID; }
        void IConnectionPoint.GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { ppCPC = this; }

        void IConnectionPoint.Advise(object pUnkSink, out int pdwCookie)
        {
            lock (sinks)
            {
                sinks.Add((_DSFW95Events)pUnkSink);
                pdwCookie = sinks.Count;
            }
        }

        void IConnectionPoint.Unadvise(int dwCookie)
        {
            lock (sinks)
            {
                // COM's Unadvise answers an unknown cookie with CONNECT_E_NOCONNECTION; here a
                // cookie of 0 or one past the list throws ArgumentOutOfRangeException, and a
                // cookie already released is set to null again and succeeds.
                sinks[dwCookie - 1] = null;
            }
        }

        void IConnectionPoint.EnumConnections(out IEnumConnections ppEnum) => throw new NotImplementedException();

        // Members no program calls.
        public void AboutBox() => throw new NotImplementedException();
        /// <summary>
        /// These members throw NotImplementedException, which COM callers receive as E_NOTIMPL,
        /// where the fax station control carries the call out.
        /// </summary>
        public short ChangePrnColor(short ColorMode) => throw new NotImplementedException();
        public int DefaultRoute() => throw new NotImplementedException();
        public short Dial(string TelNumber, string DateTime) => throw new NotImplementedException();
        public short FaxRecv(string RecvName, string FileName, string TelNumber, string DateTime) => throw new NotImplementedException();
        public short FaxSend(string SendName, string FileName, string TelNumber, string DateTime) => throw new NotImplementedException();
        public short FaxSendPlus(string SendName, string FileName, string TelNumber, short TimDesMode, string StartTime, string FinTime, short IntStransMode, short ErrStransMode) => throw new NotImplementedException();
        public short FileCheck(string FileName) => throw new NotImplementedException();
        public string GetFaxRoute() => throw new NotImplementedException();
        public string GetPrnName(short FindFlag) => throw new NotImplementedException();
        public string GetPrnPort() => throw new NotImplementedException();
        public short LogDelete(short nLog) => throw new NotImplementedException();
        public short LogRead(short nLog) => throw new NotImplementedException();
        public short MonControl(short Command) => throw new NotImplementedException();
        public short QueDelete(short nQue) => throw new NotImplementedException();
        public short QueRead(short nQue) => throw new NotImplementedException();
        public void SetFaxRoute(string FaxRoute) => throw new NotImplementedException();
        public short SetupAutoRecv(short RingCount) => throw new NotImplementedException();
        public short SetupSendRetry(short RetryCount) => throw new NotImplementedException();
        public string RouteName(int RouteNumber) => throw new NotImplementedException();
        public short TerminatePrinterEx(short Command) => throw new NotImplementedException();
    }
}
