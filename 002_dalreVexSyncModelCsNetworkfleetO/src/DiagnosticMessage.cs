/*
 * One diagnostic message with string times, a nested odometer and run time, and a list of
 * DiagnosticUnit readings.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class DiagnosticMessage {
        [Newtonsoft.Json.JsonProperty("@id")]
        public int id;
        public string messageTime;
        public string gatewayTime;
        public bool satellite;
        public Odometer odometer;
        public EngineRunTime engineRunTime;
        public List<DiagnosticUnit> diagnosticUnit;

        /// <summary>
        /// Only this list is created ahead of time; odometer and engineRunTime stay null if their
        /// keys are absent.
        /// </summary>
        public DiagnosticMessage() {
            this.diagnosticUnit = new List<DiagnosticUnit>();
        }
    }
}
