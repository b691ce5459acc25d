// Stand-in for the Windows service manager behind System.ServiceProcess.ServiceController, which Mono lacks:
// the one installed service is dalreVex.Sync.Service.exe beside this assembly, run by mono-service.
using System;
using System.Diagnostics;
using System.IO;

namespace System.ServiceProcess
{
    public enum ServiceControllerStatus { Stopped = 1, StartPending = 2, StopPending = 3, Running = 4, ContinuePending = 5, PausePending = 6, Paused = 7 }

    public class ServiceController : IDisposable
    {
        const string Installed = "Sync And Save Service";
        const string Exe = "dalreVex.Sync.Service.exe";
        static string Dir => AppDomain.CurrentDomain.BaseDirectory;
        static string LockFile => Path.Combine(Dir, "dalreVex.Sync.Service.lock");

        public string ServiceName { get; }

        ServiceController(string name) { ServiceName = name; }

        /// <summary>
        /// The real GetServices lists every service on the machine; this one gives at most one, and
        /// only when the service executable lies beside this assembly.
        /// </summary>
        public static ServiceController[] GetServices() =>
            File.Exists(Path.Combine(Dir, Exe)) ? new[] { new ServiceController(Installed) } : new ServiceController[0];

        public ServiceControllerStatus Status
        {
            get
            {
                if (!File.Exists(LockFile) || !int.TryParse(File.ReadAllText(LockFile).Trim(), out int pid)) return ServiceControllerStatus.Stopped;
                try { return Process.GetProcessById(pid).HasExited ? ServiceControllerStatus.Stopped : ServiceControllerStatus.Running; }
                catch (ArgumentException) { return ServiceControllerStatus.Stopped; }
            }
        }

        public void Start()
        {
            var info = new ProcessStartInfo("mono-service", $"-l:\"{LockFile}\" -d:\"{Dir}\" \"{Path.Combine(Dir, Exe)}\"") { UseShellExecute = false };
            info.EnvironmentVariables["MONO_IOMAP"] = "all";
            Process.Start(info)?.Dispose();
        }

        public void Dispose() { }
    }
}
