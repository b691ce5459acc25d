/*
 * A GPS message snapshot matching FinalGpsMessage field for field, with a 64-bit id from "@id" and
 * no nested accuracy or odometer.
 */
using System;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class InitialGpsMessage {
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
