/*
 * Holds a vehicle, a status and a status list; only the list is created ahead of time, and the
 * others start null.
 */
namespace dalreVex.Sync.ModelCs.FleetmaticsObjects {
    public class VehicleAggregate {
        public Vehicle vehicle;
        public VehicleStatus vehicleStatus;
        public VehicleStatusList vehicleStatusList;

        public VehicleAggregate() {
            this.vehicleStatusList = new VehicleStatusList();
        }
    }
}
