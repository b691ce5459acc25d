namespace dalreVex.Sync.Fleetmatics.VehicleService {

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class VehicleServiceClient : System.ServiceModel.ClientBase<IVehicleService>, IVehicleService {
        
        public VehicleServiceClient() {
        }
        
        public VehicleServiceClient(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public VehicleServiceClient(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public VehicleServiceClient(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public VehicleServiceClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetVehicleResponse IVehicleService.GetVehicle(GetVehicleRequest request) {
            return base.Channel.GetVehicle(request);
        }
        
        public SageVehicle GetVehicle(int VehicleId) {
            GetVehicleRequest inValue = new GetVehicleRequest();
            inValue.VehicleId = VehicleId;
            GetVehicleResponse retVal = ((IVehicleService)(this)).GetVehicle(inValue);
            return retVal.vehicle;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetVehicleResponse IVehicleService.GetVehicleByClientId(GetVehicleByClientIdRequest request) {
            return base.Channel.GetVehicleByClientId(request);
        }
        
        public SageVehicle GetVehicleByClientId(string ClientVehicleId) {
            GetVehicleByClientIdRequest inValue = new GetVehicleByClientIdRequest();
            inValue.ClientVehicleId = ClientVehicleId;
            GetVehicleResponse retVal = ((IVehicleService)(this)).GetVehicleByClientId(inValue);
            return retVal.vehicle;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetVehiclesResponse IVehicleService.GetAllVehicles(GetAllVehiclesRequest request) {
            return base.Channel.GetAllVehicles(request);
        }
        
        public SageVehicle[] GetAllVehicles() {
            GetAllVehiclesRequest inValue = new GetAllVehiclesRequest();
            GetVehiclesResponse retVal = ((IVehicleService)(this)).GetAllVehicles(inValue);
            return retVal.vehicleList;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetVehiclesResponse IVehicleService.GetVehicles(GetVehiclesRequest request) {
            return base.Channel.GetVehicles(request);
        }
        
        public SageVehicle[] GetVehicles(int[] VehicleIds) {
            GetVehiclesRequest inValue = new GetVehiclesRequest();
            inValue.VehicleIds = VehicleIds;
            GetVehiclesResponse retVal = ((IVehicleService)(this)).GetVehicles(inValue);
            return retVal.vehicleList;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetVehiclesResponse IVehicleService.GetVehiclesByClientId(GetVehiclesByClientIdRequest request) {
            return base.Channel.GetVehiclesByClientId(request);
        }
        
        public SageVehicle[] GetVehiclesByClientId(string[] ClientVehicleIds) {
            GetVehiclesByClientIdRequest inValue = new GetVehiclesByClientIdRequest();
            inValue.ClientVehicleIds = ClientVehicleIds;
            GetVehiclesResponse retVal = ((IVehicleService)(this)).GetVehiclesByClientId(inValue);
            return retVal.vehicleList;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetVehiclesResponse IVehicleService.GetByGroupId(GetByGroupIdRequest request) {
            return base.Channel.GetByGroupId(request);
        }
        
        public SageVehicle[] GetByGroupId(int GroupId) {
            GetByGroupIdRequest inValue = new GetByGroupIdRequest();
            inValue.GroupId = GroupId;
            GetVehiclesResponse retVal = ((IVehicleService)(this)).GetByGroupId(inValue);
            return retVal.vehicleList;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetStatusResponse IVehicleService.GetStatus(GetStatusRequest request) {
            return base.Channel.GetStatus(request);
        }
        
        public SageVehicleStatus GetStatus(int VehicleId) {
            GetStatusRequest inValue = new GetStatusRequest();
            inValue.VehicleId = VehicleId;
            GetStatusResponse retVal = ((IVehicleService)(this)).GetStatus(inValue);
            return retVal.vehicleStatus;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetStatusResponse IVehicleService.GetStatusByClientId(GetStatusByClientIdRequest request) {
            return base.Channel.GetStatusByClientId(request);
        }
        
        public SageVehicleStatus GetStatusByClientId(string ClientVehicleId) {
            GetStatusByClientIdRequest inValue = new GetStatusByClientIdRequest();
            inValue.ClientVehicleId = ClientVehicleId;
            GetStatusResponse retVal = ((IVehicleService)(this)).GetStatusByClientId(inValue);
            return retVal.vehicleStatus;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetGPSHistoryResponse IVehicleService.GetStatusByClientDriverId(GetStatusByClientDriverIdRequest request) {
            return base.Channel.GetStatusByClientDriverId(request);
        }
        
        public SageVehicleStatus[] GetStatusByClientDriverId(string ClientDriverId) {
            GetStatusByClientDriverIdRequest inValue = new GetStatusByClientDriverIdRequest();
            inValue.ClientDriverId = ClientDriverId;
            GetGPSHistoryResponse retVal = ((IVehicleService)(this)).GetStatusByClientDriverId(inValue);
            return retVal.vehicleStatusList;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetGPSHistoryResponse IVehicleService.GetGPSHistory(GetGPSHistoryRequest request) {
            return base.Channel.GetGPSHistory(request);
        }
        
        public SageVehicleStatus[] GetGPSHistory(int VehicleId, System.DateTime StartDate, System.Nullable<System.DateTime> EndDate) {
            GetGPSHistoryRequest inValue = new GetGPSHistoryRequest();
            inValue.VehicleId = VehicleId;
            inValue.StartDate = StartDate;
            inValue.EndDate = EndDate;
            GetGPSHistoryResponse retVal = ((IVehicleService)(this)).GetGPSHistory(inValue);
            return retVal.vehicleStatusList;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetGPSHistoryResponse IVehicleService.GetGPSHistoryByClientId(GetGPSHistoryByClientIdRequest request) {
            return base.Channel.GetGPSHistoryByClientId(request);
        }
        
        public SageVehicleStatus[] GetGPSHistoryByClientId(string ClientVehicleId, System.DateTime StartDate, System.Nullable<System.DateTime> EndDate) {
            GetGPSHistoryByClientIdRequest inValue = new GetGPSHistoryByClientIdRequest();
            inValue.ClientVehicleId = ClientVehicleId;
            inValue.StartDate = StartDate;
            inValue.EndDate = EndDate;
            GetGPSHistoryResponse retVal = ((IVehicleService)(this)).GetGPSHistoryByClientId(inValue);
            return retVal.vehicleStatusList;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetPrimaryGroupResponse IVehicleService.GetPrimaryGroup(GetPrimaryGroupRequest request) {
            return base.Channel.GetPrimaryGroup(request);
        }
        
        public SageGroup GetPrimaryGroup(int VehicleId) {
            GetPrimaryGroupRequest inValue = new GetPrimaryGroupRequest();
            inValue.VehicleId = VehicleId;
            GetPrimaryGroupResponse retVal = ((IVehicleService)(this)).GetPrimaryGroup(inValue);
            return retVal.group;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        EmptyResponse IVehicleService.SetPrimaryGroup(SetPrimaryGroupRequest request) {
            return base.Channel.SetPrimaryGroup(request);
        }
        
        public void SetPrimaryGroup(int VehicleId, int GroupId) {
            SetPrimaryGroupRequest inValue = new SetPrimaryGroupRequest();
            inValue.VehicleId = VehicleId;
            inValue.GroupId = GroupId;
            EmptyResponse retVal = ((IVehicleService)(this)).SetPrimaryGroup(inValue);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        EmptyResponse IVehicleService.AssignDrivers(AssignDriversRequest request) {
            return base.Channel.AssignDrivers(request);
        }
        
        public void AssignDrivers(SageDriverAssignment[] DriverAssignmentList) {
            AssignDriversRequest inValue = new AssignDriversRequest();
            inValue.DriverAssignmentList = DriverAssignmentList;
            EmptyResponse retVal = ((IVehicleService)(this)).AssignDrivers(inValue);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetVehicleMileageUsageResponse IVehicleService.GetDailyBusinessVsPersonalVehicleMileage(GetVehicleMileageUsageRequest request) {
            return base.Channel.GetDailyBusinessVsPersonalVehicleMileage(request);
        }
        
        public double GetDailyBusinessVsPersonalVehicleMileage(System.DateTime BusinessDayEndTimeUTC, System.DateTime BusinessDayStartTimeUTC, ref string ClientVehicleId, System.DateTime FullDayStartTimeUTC, out double PersonalMileageinKM) {
            GetVehicleMileageUsageRequest inValue = new GetVehicleMileageUsageRequest();
            inValue.BusinessDayEndTimeUTC = BusinessDayEndTimeUTC;
            inValue.BusinessDayStartTimeUTC = BusinessDayStartTimeUTC;
            inValue.ClientVehicleId = ClientVehicleId;
            inValue.FullDayStartTimeUTC = FullDayStartTimeUTC;
            GetVehicleMileageUsageResponse retVal = ((IVehicleService)(this)).GetDailyBusinessVsPersonalVehicleMileage(inValue);
            ClientVehicleId = retVal.ClientVehicleId;
            PersonalMileageinKM = retVal.PersonalMileageinKM;
            return retVal.BusinessMileageinKM;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetFleetVehiclesResponse IVehicleService.GetFleetVehicles(GetFleetVehiclesRequest request) {
            return base.Channel.GetFleetVehicles(request);
        }
        
        public FMVehicle[] GetFleetVehicles() {
            GetFleetVehiclesRequest inValue = new GetFleetVehiclesRequest();
            GetFleetVehiclesResponse retVal = ((IVehicleService)(this)).GetFleetVehicles(inValue);
            return retVal.vehicleList;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetRecentAssignedVehiclesResponse IVehicleService.GetRecentAssignedVehicles(GetRecentAssignedVehiclesRequest request) {
            return base.Channel.GetRecentAssignedVehicles(request);
        }
        
        public FMVehicle GetRecentAssignedVehicles(string ClientDriverId, System.Nullable<int> MaxResultCount, out FMVehicle[] RecentVehicleList) {
            GetRecentAssignedVehiclesRequest inValue = new GetRecentAssignedVehiclesRequest();
            inValue.ClientDriverId = ClientDriverId;
            inValue.MaxResultCount = MaxResultCount;
            GetRecentAssignedVehiclesResponse retVal = ((IVehicleService)(this)).GetRecentAssignedVehicles(inValue);
            RecentVehicleList = retVal.RecentVehicleList;
            return retVal.CurrentAssignedVehicle;
        }
    }
}
