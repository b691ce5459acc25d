/*
 * Passes exception and message logging for this sync component to the shared Utilities Log
 * instance, with message entries defaulting to Information severity.
 */
using System;

namespace dalreVex.Sync.Networkfleet
{
    internal class LogHelper
    {
        public static void Log(Exception ex, string Title, Guid JobID)
        {
            dalreVex.Sync.Utilities.Log.Instance.Log(ex, Title, JobID);
        }

        public static void Log(string Message, string Title, Guid JobID, System.Diagnostics.TraceEventType Severity = System.Diagnostics.TraceEventType.Information)
        {
            dalreVex.Sync.Utilities.Log.Instance.Log(Message, Title, JobID, Severity, false);
        }
    }
}
