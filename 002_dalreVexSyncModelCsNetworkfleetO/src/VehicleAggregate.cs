/*
 * Gathers one Vehicle with its related collections and results, one field per kind of data.
 */
using dalreVex.Sync.ModelCs.NetworkfleetObjects;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    /// <summary>
    /// No constructor runs, so every field starts null and must be set before use; vehicleGroups
    /// reuses the Groups type.
    /// </summary>
    public class VehicleAggregate {
        public Vehicle vehicle;
        public DeviceAlerts deviceAlerts;
        public DiagnosticMessages diagnosticMessages;
        public DrivingStatistics drivingStatistics;
        public Drivers drivers;
        public GpsMessages gpsMessages;
        public GpsTrips gpsTrips;
        public HealthBufferMessages healthBufferMessages;
        public Inspections inspections;
        public LastBufferMessages lastBufferMessages;
        public MaintenanceAlerts maintenanceAlerts;
        public Sensors sensors;
        public ServiceRecords serviceRecords;
        public VehicleAttributes vehicleAttributes;
        public Groups vehicleGroups;
        public VehicleIdcMessages vehicleIdcMessages;
    }
}
