/*
 * A GPS message snapshot with the same fields as InitialGpsMessage. Unlike GpsMessage, it carries
 * no accuracy or odometer object. Its id is 64-bit and comes from "@id".
 */
using System;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class FinalGpsMessage {
        [Newtonsoft.Json.JsonProperty("@id")]
        public Int64 id;
        public string messageTime;
        public string gatewayTime;
        public bool satellite;
        public double latitude;
        public double longitude;
        public bool keyOn;
        public bool parked;
        public Int32 lastSpeed;
        public Int32 avgSpeed;
        public Int32 maxSpeed;
        public Int32 heading;
    }
}
