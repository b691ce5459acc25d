/*
 * One trip: an index, string start and stop times, initial and final accuracy, GPS message and
 * odometer snapshots, and the trip's GPS messages.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class GpsTrip {
        public int index;
        public string startMessageTime;
        public string stopMessageTime;
        public InitialAccuracy initialAccuracy;
        public FinalAccuracy finalAccuracy;
        public InitialGpsMessage initialGpsMessage;
        public FinalGpsMessage finalGpsMessage;
        public InitialOdometer initialOdometer;
        public FinalOdometer finalOdometer;
        public List<GpsMessage> gpsMessage;

        /// <summary>
        /// Only the message list is created ahead of time; the six snapshot objects stay null when
        /// absent.
        /// </summary>
        public GpsTrip() {
            this.gpsMessage = new List<GpsMessage>();
        }
    }
}
