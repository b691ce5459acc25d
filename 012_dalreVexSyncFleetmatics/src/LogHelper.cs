/*
 * Sends exception and message log entries to the shared Utilities.Log instance, each tagged with a
 * title and job ID; plain messages default to Information severity.
 */
using System;
using System.Diagnostics;

namespace dalreVex.Sync.Fleetmatics
{
    internal class LogHelper
    {
        public static void Log(Exception ex, string Title, Guid JobID) { Utilities.Log.Instance.Log(ex, Title, JobID); }
        public static void Log(string Message, string Title, Guid JobID, TraceEventType Severity = TraceEventType.Information) { Utilities.Log.Instance.Log(Message, Title, JobID, Severity, false); }
    }
}
