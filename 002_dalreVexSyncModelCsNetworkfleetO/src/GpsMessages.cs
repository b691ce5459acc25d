/*
 * Wraps GPS messages with string and nullable DateTime bounds, plus initial and final odometers.
 */
using System;
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class GpsMessages {
        public string startMessageTime;
        public string stopMessageTime;
        /// <summary>
        /// These are nullable, so an unset date reads as null, unlike the DateTime fields of the
        /// other collections.
        /// </summary>
        public DateTime? startDate;
        public DateTime? stopDate;
        public InitialOdometer initialOdometer;
        public FinalOdometer finalOdometer;
        public List<GpsMessage> messages;

        public GpsMessages() {
            this.messages = new List<GpsMessage>();
        }
    }
}
