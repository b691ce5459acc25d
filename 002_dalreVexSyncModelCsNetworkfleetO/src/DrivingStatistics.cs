/*
 * Driving statistics for a period. Hyphenated JSON keys map onto the date and odometer fields, and
 * Stat entries fill a list that starts empty.
 */
using System;
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class DrivingStatistics {
        /// <summary>
        /// The start-date and end-date keys land here as raw strings. The DateTime startDate and
        /// stopDate fields have no attribute, so hyphenated keys never reach them.
        /// </summary>
        [Newtonsoft.Json.JsonProperty("start-date")]
        public string start_Date;
        [Newtonsoft.Json.JsonProperty("end-date")]
        public string end_Date;
        [Newtonsoft.Json.JsonProperty("initial-odometer")]
        public InitialOdometer initialOdometer;
        [Newtonsoft.Json.JsonProperty("ending-odometer")]
        public FinalOdometer endingOdometer;
        public DateTime startDate;
        public DateTime stopDate;

        public List<Stat> stats;

        public DrivingStatistics() {
            this.stats = new List<Stat>();
        }
    }
}
