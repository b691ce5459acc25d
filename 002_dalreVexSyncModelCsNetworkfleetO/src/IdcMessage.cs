/*
 * One sensor state message: sensor id, sequence number, state and transition counter, key and
 * on/off times, speed, position, heading and a reader id.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class IdcMessage {
        [Newtonsoft.Json.JsonProperty("@id")]
        public int id;
        public string messageTime;
        public string gatewayTime;
        public bool satellite;
        public int sensorId;
        public int sequenceNumber;
        public int state;
        public bool keyOn;
        public int transitionCounter;
        /// <summary>
        /// No constructor creates odometer or accuracy, so each is null when its key is missing.
        /// </summary>
        public Odometer odometer;
        public int speed;
        public double latitude;
        public double longitude;
        public Accuracy accuracy;
        public int heading;
        public int carReaderId;
        public int onTime;
        public int offTime;
        public int keyOnTime;
        public int schemaId;
    }
}
