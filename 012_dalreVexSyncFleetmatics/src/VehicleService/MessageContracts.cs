// The message contracts of the generated VehicleService client (svcutil style, members as the client uses them).
namespace dalreVex.Sync.Fleetmatics.VehicleService {
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetVehicleRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetVehicleRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public int VehicleId;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetVehicleByClientIdRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetVehicleByClientIdRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public string ClientVehicleId;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetAllVehiclesRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetAllVehiclesRequest {
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetVehiclesRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetVehiclesRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public int[] VehicleIds;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetVehiclesByClientIdRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetVehiclesByClientIdRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public string[] ClientVehicleIds;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetByGroupIdRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetByGroupIdRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public int GroupId;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetStatusRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetStatusRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public int VehicleId;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetStatusByClientIdRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetStatusByClientIdRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public string ClientVehicleId;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetStatusByClientDriverIdRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetStatusByClientDriverIdRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public string ClientDriverId;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetGPSHistoryRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetGPSHistoryRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public int VehicleId;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=1)]
        public System.DateTime StartDate;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=2)]
        public System.Nullable<System.DateTime> EndDate;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetGPSHistoryByClientIdRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetGPSHistoryByClientIdRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public string ClientVehicleId;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=1)]
        public System.DateTime StartDate;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=2)]
        public System.Nullable<System.DateTime> EndDate;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetPrimaryGroupRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetPrimaryGroupRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public int VehicleId;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="SetPrimaryGroupRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class SetPrimaryGroupRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public int VehicleId;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=1)]
        public int GroupId;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="AssignDriversRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class AssignDriversRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public SageDriverAssignment[] DriverAssignmentList;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetVehicleMileageUsageRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetVehicleMileageUsageRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public System.DateTime BusinessDayEndTimeUTC;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=1)]
        public System.DateTime BusinessDayStartTimeUTC;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=2)]
        public string ClientVehicleId;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=3)]
        public System.DateTime FullDayStartTimeUTC;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetFleetVehiclesRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetFleetVehiclesRequest {
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetRecentAssignedVehiclesRequest", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetRecentAssignedVehiclesRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public string ClientDriverId;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=1)]
        public System.Nullable<int> MaxResultCount;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetVehicleResponse", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetVehicleResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public SageVehicle vehicle;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetVehiclesResponse", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetVehiclesResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public SageVehicle[] vehicleList;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetStatusResponse", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetStatusResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public SageVehicleStatus vehicleStatus;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetGPSHistoryResponse", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetGPSHistoryResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public SageVehicleStatus[] vehicleStatusList;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetPrimaryGroupResponse", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetPrimaryGroupResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public SageGroup group;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="EmptyResponse", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class EmptyResponse {
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetVehicleMileageUsageResponse", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetVehicleMileageUsageResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public double BusinessMileageinKM;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=1)]
        public string ClientVehicleId;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=2)]
        public double PersonalMileageinKM;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetFleetVehiclesResponse", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetFleetVehiclesResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public FMVehicle[] vehicleList;
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetRecentAssignedVehiclesResponse", WrapperNamespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", IsWrapped=true)]
    public partial class GetRecentAssignedVehiclesResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=0)]
        public FMVehicle CurrentAssignedVehicle;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", Order=1)]
        public FMVehicle[] RecentVehicleList;
    }
}
