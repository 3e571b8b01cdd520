using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading;

namespace GALRIRIX.AMANG.Tests
{
    /// <summary>
    /// What the host provides, set up once per run: the example database (setup-db.sh, as galririx_fa_test), the service
    /// stand-in on 127.0.0.1:18766, the page pictures beside the assemblies, a user storage folder
    /// and the file-opener stand-in on PATH.
    /// </summary>
    internal static class TestEnv
    {
        public static readonly string Root;
        public static readonly string Work;
        public static readonly string OpenedLog;
        private static System.Net.Sockets.TcpListener Lock;
        public static readonly Guid FaId = new Guid("f0000000-0000-0000-0000-000000000001");

        static TestEnv()
        {
            var dir = AppDomain.CurrentDomain.BaseDirectory;
            while (!File.Exists(Path.Combine(dir, "GALRIRIX.sln"))) dir = Path.GetDirectoryName(dir.TrimEnd('/'));
            Root = dir;
            Work = Path.Combine(Path.GetTempPath(), "fa-tests-" + Guid.NewGuid().ToString("N"));
            // One run at a time on this machine (database and port are shared): the port 18767 is the lock.
            for (var i = 0; Lock == null; i++)
                try { Lock = new System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 18767); Lock.Start(); }
                catch (System.Net.Sockets.SocketException) { Lock = null; if (i > 3000) throw; Thread.Sleep(200); }
            Environment.SetEnvironmentVariable("GALRIRIX_DB", "galririx_fa_test");
            Run("bash", Path.Combine(Root, "examples/FinAnalysis/setup-db.sh"));
            var server = Process.Start(new ProcessStartInfo("python3", "\"" + Path.Combine(Root, "stubs/fa_servers.py") + "\" 18766 " + Process.GetCurrentProcess().Id)
                { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true });
            EventHandler stop = (s, e) => { try { server.Kill(); server.WaitForExit(); } catch { } Lock.Stop(); };
            AppDomain.CurrentDomain.DomainUnload += stop;
            AppDomain.CurrentDomain.ProcessExit += stop;
            server.StandardOutput.ReadLine(); // "ready": this run's stand-in listens

            foreach (var section in new[] { "Bankrupsy", "Deals" })
            {
                var images = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "html", section, "css", "images");
                Directory.CreateDirectory(images);
                foreach (var png in new[] { "gmat.png", "prirost.png" })
                    using (var bmp = new System.Drawing.Bitmap(8, 8)) bmp.Save(Path.Combine(images, png));
            }
            var appData = Path.Combine(Work, "appdata");
            Directory.CreateDirectory(Path.Combine(appData, "EvvoTo", "FA"));
            Directory.CreateDirectory(Path.Combine(Work, "store"));
            File.WriteAllText(Path.Combine(appData, "EvvoTo", "FA", "settings.config"),
                "<settings><USPATH>" + Path.Combine(Work, "store") + "</USPATH></settings>");
            Environment.SetEnvironmentVariable("APPDATA", appData);
            Environment.SetEnvironmentVariable("Public", Path.Combine(Work, "Public"));
            OpenedLog = Path.Combine(Work, "opened.log");
            Environment.SetEnvironmentVariable("SHELL_OPEN_LOG", OpenedLog);
            Environment.SetEnvironmentVariable("PATH", Path.Combine(Root, "stubs/shell") + ":" + Environment.GetEnvironmentVariable("PATH"));
        }

        public static void Ready() { }

        /// <summary>The last path handed to the opener stand-in that fits; the opener runs apart, so this waits for it.</summary>
        public static string Opened(string part)
        {
            for (var i = 0; i < 50; i++, Thread.Sleep(100))
            {
                var hit = File.Exists(OpenedLog) ? File.ReadAllLines(OpenedLog).LastOrDefault(l => l.Contains(part)) : null;
                if (hit != null) return hit;
            }
            return null;
        }

        private static void Run(string file, string args)
        {
            using (var p = Process.Start(new ProcessStartInfo(file, "\"" + args + "\"") { UseShellExecute = false }))
                p.WaitForExit();
        }
    }
}
