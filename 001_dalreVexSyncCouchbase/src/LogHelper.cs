/*
 * Forwards this library's log calls to the shared Utilities.Log instance with a title and job id;
 * plain messages default to Information severity.
 */
using dalreVex.Sync.Utilities;

using System;
using System.Diagnostics;

namespace dalreVex.Sync.Couchbase
{
    internal class LogHelper
    {
        public static void Log(Exception ex, string Title, Guid JobID)
        {
            Utilities.Log.Instance.Log(ex, Title, JobID);
        }
        public static void Log(string Message, string Title, Guid JobID, TraceEventType Severity = TraceEventType.Information)
        {
            Utilities.Log.Instance.Log(Message, Title, JobID, Severity, false);
        }
    }
}
