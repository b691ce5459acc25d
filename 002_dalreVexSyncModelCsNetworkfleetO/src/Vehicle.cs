namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    /// <summary>
    /// Only alias, groupIds and attributeIds are created by the constructor. vin, driverId,
    /// odometer, engineRunTime, licensePlate and the other nested objects stay null when absent.
    /// dalreVexVehicleId has no JSON mapping, so it is matched by its own name.
    /// </summary>
    public class Vehicle {
        [Newtonsoft.Json.JsonProperty("@id")]
        public int id;
        public Vin vin;
        public string label;
        public Alias alias;
        public string color;
        public string make;
        public string model;
        public DriverId driverId;
        public string trim;
        public DeviceSerialNumber deviceSerialNumber;
        public int year;
        public GroupIds groupIds;
        public AttributeIds attributeIds;
        public Odometer odometer;
        public OdometerType odometerType;
        public EngineRunTime engineRunTime;
        public LicensePlate licensePlate;
        public string alertEmailAddress;
        public string trackableItemType;
        public string fuelType;
        public string externalID;
        public CreatedTimestamp createdTimestamp;
        public ModifiedTimestamp modifiedTimestamp;
        public string dalreVexVehicleId;
        
        public Vehicle() {
            this.alias = new Alias();
            this.groupIds = new GroupIds();
            this.attributeIds = new AttributeIds();
        }
    }
}
