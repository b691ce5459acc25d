/*
 * Pairs one IdcMessage with vehicle details and a sensor number, name and state description;
 * idcMessage is created ahead of time, so it is non-null after construction.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class VehicleIdcMessage {
        public int vehicleId;
        public string vin;
        public int year;
        public string label;
        public string make;
        public string model;
        public int sensorNumber;
        public string sensorName;
        public string stateDescription;
        public IdcMessage idcMessage;
        public string licensePlate;
        public VehicleIdcMessage() {
            this.idcMessage = new IdcMessage();
        }
    }
}
