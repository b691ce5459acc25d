// Stands in for the Fleetmatics (SageQuest) VehicleService: a WCF host on BasicHttpBinding without security, as the
// client binds over http, implementing 012's own IVehicleService. Data folder, fleetmatics/: vehicles.json
// (SageVehicle[]), fleetVehicles.json (FMVehicle[]), statuses.json (SageVehicleStatus[], tied to a vehicle by DeviceId).
using System;
using System.Linq;
using System.ServiceModel;
using dalreVex.Sync.Fleetmatics.VehicleService;
using Newtonsoft.Json;

namespace dalreVex.Stubs.GpsServices
{
    [ServiceBehavior(InstanceContextMode = InstanceContextMode.Single, ConcurrencyMode = ConcurrencyMode.Multiple, IncludeExceptionDetailInFaults = true)]
    class Fleetmatics : IVehicleService
    {
        public static ServiceHost Start(string address)
        {
            var host = new ServiceHost(new Fleetmatics(), new Uri(address));
            host.AddServiceEndpoint(typeof(IVehicleService), new BasicHttpBinding(BasicHttpSecurityMode.None) { MaxReceivedMessageSize = 64 << 20, HostNameComparisonMode = HostNameComparisonMode.Exact }, "");
            host.Open();
            return host;
        }

        static T[] Load<T>(string file) => Program.Load("fleetmatics", file)?.ToObject<T[]>(JsonSerializer.Create()) ?? new T[0];
        static SageVehicle[] Vehicles() => Load<SageVehicle>("vehicles.json");

        static SageVehicleStatus[] Statuses(SageVehicle v) =>
            v == null ? new SageVehicleStatus[0] : Load<SageVehicleStatus>("statuses.json").Where(s => s.DeviceId == v.DeviceId)
                .Select(s => { s.SensorValues = s.SensorValues ?? new SageSensorValue[0]; return s; }).OrderBy(s => s.UpdateUTC).ToArray();

        static SageVehicle ByClientId(string id) => Vehicles().FirstOrDefault(v => v.ClientVehicleId == id);

        static DateTime Utc(DateTime t) => t.Kind == DateTimeKind.Local ? t.ToUniversalTime() : DateTime.SpecifyKind(t, DateTimeKind.Utc);

        static GetStatusResponse Status(SageVehicle v, string key) =>
            new GetStatusResponse { vehicleStatus = Statuses(v).LastOrDefault() ?? throw new FaultException("No status for vehicle " + key) };

        static GetGPSHistoryResponse History(SageVehicle v, DateTime start, DateTime? end) =>
            new GetGPSHistoryResponse { vehicleStatusList = Statuses(v).Where(s => Utc(s.UpdateUTC) >= Utc(start) && (end == null || Utc(s.UpdateUTC) <= Utc(end.Value))).ToArray() };

        public GetVehicleResponse GetVehicle(GetVehicleRequest r) => new GetVehicleResponse { vehicle = Vehicles().FirstOrDefault(v => v.VehicleId == r.VehicleId) };
        public GetVehicleResponse GetVehicleByClientId(GetVehicleByClientIdRequest r) => new GetVehicleResponse { vehicle = ByClientId(r.ClientVehicleId) };
        public GetVehiclesResponse GetAllVehicles(GetAllVehiclesRequest r) => new GetVehiclesResponse { vehicleList = Vehicles() };
        public GetVehiclesResponse GetVehicles(GetVehiclesRequest r) => new GetVehiclesResponse { vehicleList = Vehicles().Where(v => r.VehicleIds?.Contains(v.VehicleId) == true).ToArray() };
        public GetVehiclesResponse GetVehiclesByClientId(GetVehiclesByClientIdRequest r) => new GetVehiclesResponse { vehicleList = Vehicles().Where(v => r.ClientVehicleIds?.Contains(v.ClientVehicleId) == true).ToArray() };
        public GetFleetVehiclesResponse GetFleetVehicles(GetFleetVehiclesRequest r) => new GetFleetVehiclesResponse { vehicleList = Load<FMVehicle>("fleetVehicles.json") };
        public GetStatusResponse GetStatus(GetStatusRequest r) => Status(Vehicles().FirstOrDefault(v => v.VehicleId == r.VehicleId), r.VehicleId.ToString());
        public GetStatusResponse GetStatusByClientId(GetStatusByClientIdRequest r) => Status(ByClientId(r.ClientVehicleId), r.ClientVehicleId);
        public GetGPSHistoryResponse GetGPSHistory(GetGPSHistoryRequest r) => History(Vehicles().FirstOrDefault(v => v.VehicleId == r.VehicleId), r.StartDate, r.EndDate);
        public GetGPSHistoryResponse GetGPSHistoryByClientId(GetGPSHistoryByClientIdRequest r) => History(ByClientId(r.ClientVehicleId), r.StartDate, r.EndDate);

        // Groups, driver assignments and mileage are not kept by the stand-in.
        static FaultException NotKept(string op) => new FaultException(op + " is not answered by the stand-in");
        public GetVehiclesResponse GetByGroupId(GetByGroupIdRequest r) => throw NotKept("GetByGroupId");
        public GetGPSHistoryResponse GetStatusByClientDriverId(GetStatusByClientDriverIdRequest r) => throw NotKept("GetStatusByClientDriverId");
        public GetPrimaryGroupResponse GetPrimaryGroup(GetPrimaryGroupRequest r) => throw NotKept("GetPrimaryGroup");
        public EmptyResponse SetPrimaryGroup(SetPrimaryGroupRequest r) => throw NotKept("SetPrimaryGroup");
        public EmptyResponse AssignDrivers(AssignDriversRequest r) => throw NotKept("AssignDrivers");
        public GetVehicleMileageUsageResponse GetDailyBusinessVsPersonalVehicleMileage(GetVehicleMileageUsageRequest r) => throw NotKept("GetDailyBusinessVsPersonalVehicleMileage");
        public GetRecentAssignedVehiclesResponse GetRecentAssignedVehicles(GetRecentAssignedVehiclesRequest r) => throw NotKept("GetRecentAssignedVehicles");
    }
}
