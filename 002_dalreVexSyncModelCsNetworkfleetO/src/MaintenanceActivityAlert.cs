/*
 * Defines a maintenance alert rule: owner, subject, time zone, notification limits and time
 * windows, email recipients, targeted vehicles and groups, alias options, and thresholds in days,
 * engine hours and odometer, each with a notify threshold.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class MaintenanceActivityAlert {
        [Newtonsoft.Json.JsonProperty("@id")]
        public int id;
        [Newtonsoft.Json.JsonProperty("@status")]
        public string status;

        public int ownerId;
        public string subject;
        public string description;
        public string timeZone;
        /// <summary>
        /// An int that reads 0 when absent, so a missing limit and an explicit 0 look the same.
        /// </summary>
        public int maxNumberOfNotifications;
        public List<TimeWindow> timeWindow;
        public string priority;
        public bool emailMe;
        public NotificationInterval notificationInterval;
        public List<ActivityAlertEmail> activityAlertEmail;
        public ActivityAlertVehicles activityAlertVehicles;
        public ActivityAlertGroups activityAlertGroups;
        public AdditionalAliases additionalAliases;
        public CreatedTimestamp createdTimestamp;
        public ModifiedTimestamp modifiedTimestamp;
        /// <summary>
        /// Each threshold pairs with a notify threshold; the ints default to 0 and the doubles to
        /// 0.0 when their keys are missing.
        /// </summary>
        public int daysThreshold;
        public int daysNotifyThreshold;
        public double engineHoursThreshold;
        public double engineHoursNotifyThreshold;
        public double odometerThreshold;
        public double odometerNotifyThreshold;
        public int duration;

        /// <summary>
        /// The constructor creates both lists and the three id wrappers; notificationInterval and
        /// the timestamps are not created and stay null when absent.
        /// </summary>
        public MaintenanceActivityAlert() {
            this.timeWindow = new List<TimeWindow>();
            this.activityAlertEmail = new List<ActivityAlertEmail>();
            this.activityAlertVehicles = new ActivityAlertVehicles();
            this.activityAlertGroups = new ActivityAlertGroups();
            this.additionalAliases = new AdditionalAliases();
        }
    }
}
