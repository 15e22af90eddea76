/*
 * Checks that the two Ax wrappers work once hosted on a shown form. A call made before that
 * throws. After it, GetStarFaxSendFolder returns the send folder under a fresh station folder
 * named by SFW_STATION. Sending a fax then raises QueRenewal, which the test waits for by pumping
 * messages for up to ten seconds.
 */
using System;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;
using AxSFW95Lib;
using AxSFWDOCLib;
using Xunit;

namespace AxWrappers.Tests
{
    /// <summary>
    /// The Ax wrappers' start off Windows: a form holding both controls shows, each call reaches the
    /// component found by CLSID, and an event raised by the component reaches the wrapper's handler.
    /// </summary>
    public class AxStartTests
    {
        [Fact]
        public void WrappersReachTheirComponentsAndTheirEvents()
        {
            // A new GUID per run keeps the station folder apart from any earlier run, and the same
            // folder is deleted at the end.
            string station = Path.Combine(Path.GetTempPath(), "axstart" + Guid.NewGuid().ToString("N"));
            Environment.SetEnvironmentVariable("SFW_STATION", station);
            AxSfwDoc doc = new AxSfwDoc();
            AxSTARFAX fax = new AxSTARFAX();
            // A wrapper not yet initialized inside a container has no live component, so AxHost
            // rejects the call with this exception.
            Assert.Throws<AxHost.InvalidActiveXStateException>(() => fax.MonStatus());
            using (Form form = new Form())
            {
                ((ISupportInitialize)doc).BeginInit();
                ((ISupportInitialize)fax).BeginInit();
                form.Controls.Add(doc);
                form.Controls.Add(fax);
                ((ISupportInitialize)doc).EndInit();
                ((ISupportInitialize)fax).EndInit();
                form.Show();

                // A 256-character buffer of NULs is passed by ref, and the equality check requires
                // the returned string to be exactly the path, with no leftover NUL padding.
                string folder = new string('\0', 256);
                doc.GetStarFaxSendFolder(ref folder);
                Assert.Equal(Path.Combine(station, "send"), folder);

                int renewals = 0;
                fax.QueRenewal += delegate { renewals++; };
                // Events are turned on before the send so that the renewal the send causes is
                // delivered.
                fax.EventCheckStart();
                string file = Path.Combine(station, "page.txt");
                File.WriteAllText(file, "page");
                Assert.Equal(0, fax.FaxSendEx("name", file, "0123", ""));
                DateTime until = DateTime.Now.AddSeconds(10);
                // The handler runs only when the form's messages are processed, so DoEvents is
                // pumped every 50 ms until the first renewal or a ten-second limit.
                while (renewals == 0 && DateTime.Now < until)
                {
                    Application.DoEvents();
                    System.Threading.Thread.Sleep(50);
                }
                fax.EventCheckEnd();
                Assert.NotEqual(0, renewals);
            }
            Directory.Delete(station, true);
        }
    }
}
