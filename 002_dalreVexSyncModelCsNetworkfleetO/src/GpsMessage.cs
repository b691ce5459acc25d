/*
 * One GPS position report: a 64-bit id, string times, coordinates, speeds, heading, and nested
 * accuracy and odometer.
 */
using System;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class GpsMessage {
        [Newtonsoft.Json.JsonProperty("@id")]
        public Int64 id;
        public string messageTime;
        public string gatewayTime;
        public bool satellite;
        public double latitude;
        public double longitude;
        public Accuracy accuracy;
        public Odometer odometer;
        public bool keyOn;
        public bool parked;
        public Int32 lastSpeed;
        public Int32 avgSpeed;
        public Int32 maxSpeed;
        public Int32 heading;

        /// <summary>
        /// Accuracy and odometer are created up front, so they are non-null even when the JSON
        /// omits them; their numbers then stay 0.
        /// </summary>
        public GpsMessage() {
            this.accuracy = new Accuracy();
            this.odometer = new Odometer();
        }
    }
}
