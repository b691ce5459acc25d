/*
 * Echoes each exception or message to the console, then forwards it with its title and job ID to
 * the shared Log singleton, whose log file path it also exposes.
 */
using dalreVex.Sync.Utilities;
using System;
using System.Diagnostics;

namespace dalreVex.Sync.NetworkFleetSync
{
    internal class LogHelper
    {
        public static void Log(Exception ex, string Title, Guid JobID)
        {
            Console.WriteLine("----Exception----");
            // Only the exception's message reaches the console, while the whole exception object
            // goes to the shared log.
            Console.WriteLine(ex.Message);
            dalreVex.Sync.Utilities.Log.Instance.Log(ex, Title, JobID);
        }

        public static void Log(string Message, string Title, Guid JobID, TraceEventType Severity = TraceEventType.Information)
        {
            Console.WriteLine(Message);
            dalreVex.Sync.Utilities.Log.Instance.Log(Message, Title, JobID, Severity, false);
        }

        public static string getFullLogFileName()
        {
            return dalreVex.Sync.Utilities.Log.Instance.FullLogFileName;
        }
    }
}
