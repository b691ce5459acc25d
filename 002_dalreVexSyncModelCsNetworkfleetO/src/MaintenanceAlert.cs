/*
 * A maintenance alert instance. It has the same fields as DeviceAlert, then trigger details such
 * as message times, violation status, counts, readings and days, and a nested
 * MaintenanceActivityAlert.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class MaintenanceAlert {
        [Newtonsoft.Json.JsonProperty("@id")]
        public int id;
        [Newtonsoft.Json.JsonProperty("@status")]
        public string status;

        public string name;
        public int vehicleId;
        public CreatedTimestamp createdTimestamp;
        public ModifiedTimestamp modifiedTimestamp;
        public InitialOdometer initialOdometer;
        public FinalOdometer lastOdometer;
        public double lastEngineHours;
        public string technicalDescription;
        public string nwfDescription;
        public string type;
        public int severity;
        public string licensePlate;
        public string alertStatus;
        public string alertValue;
        public bool allowDelete;

        /// <summary>
        /// Fields from here on have no DeviceAlert counterpart; their ints and doubles are 0 when
        /// absent.
        /// </summary>
        public int enagAlertId;
        public string initialMessageTime;
        public string lastMessageTime;
        public int violationStatus;
        public int numberNotified;
        public string triggerDate;
        public double odometerReading;
        public double engineHours;
        public int days;
        public string alertName;

        public MaintenanceActivityAlert maintenanceActivityAlert;
        public string alertStatusDisplay;
        public string startDaysValue;
        public double startOdometerValue;
        public double startEngineHoursValue;

        /// <summary>
        /// Only maintenanceActivityAlert is created ahead of time, and its own constructor creates
        /// its lists; the timestamp and odometer objects stay null when absent.
        /// </summary>
        public MaintenanceAlert() {
            this.maintenanceActivityAlert = new MaintenanceActivityAlert();
        }
    }
}
