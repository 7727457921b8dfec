using System;
using System.Diagnostics;

namespace DraleRix.Tests
{
    /// <summary>
    /// Mono's WinForms controls need an X display. When none is set (a run without xvfb-run),
    /// this starts Xvfb on a free display, and stops it only once the test process has ended,
    /// because Xlib ends a process whose display goes away under it.
    /// </summary>
    public sealed class DisplayFixture
    {
        public DisplayFixture()
        {
            if (!string.IsNullOrEmpty(Environment.GetEnvironmentVariable("DISPLAY")))
            {
                return;
            }

            string strScript = "Xvfb -displayfd 1 -nolisten tcp -screen 0 640x480x24 2>/dev/null & x=$!; " +
                               "while kill -0 " + Process.GetCurrentProcess().Id + " 2>/dev/null; do sleep 1; done; kill $x";
            var objStart = new ProcessStartInfo("sh", "-c \"" + strScript + "\"")
            {
                UseShellExecute = false,
                RedirectStandardOutput = true
            };
            Process objXvfb = Process.Start(objStart);
            Environment.SetEnvironmentVariable("DISPLAY", ":" + objXvfb.StandardOutput.ReadLine().Trim());
        }
    }
}
