namespace dalreVex.Sync.Fleetmatics.VehicleService {
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService", ConfigurationName="VehicleService.IVehicleService")]
    public interface IVehicleService {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetVehicle", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetVehicleResponse" +
            "")]
        GetVehicleResponse GetVehicle(GetVehicleRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetVehicleByClientId" +
            "", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetVehicleByClientIdResponse")]
        GetVehicleResponse GetVehicleByClientId(GetVehicleByClientIdRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetAllVehicles", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetAllVehiclesRes" +
            "ponse")]
        GetVehiclesResponse GetAllVehicles(GetAllVehiclesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetVehicles", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetVehiclesResponse" +
            "")]
        GetVehiclesResponse GetVehicles(GetVehiclesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetVehiclesByClie" +
            "ntId", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetVehiclesByClientIdRes" +
            "ponse")]
        GetVehiclesResponse GetVehiclesByClientId(GetVehiclesByClientIdRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetByGroupId", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetByGroupIdResp" +
            "onse")]
        GetVehiclesResponse GetByGroupId(GetByGroupIdRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetStatus", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetStatusResp" +
            "onse")]
        GetStatusResponse GetStatus(GetStatusRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetStatusByClie" +
            "ntId", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetStatusByClientIdRes" +
            "ponse")]
        GetStatusResponse GetStatusByClientId(GetStatusByClientIdRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetStatusByClie" +
            "ntDriverId", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetStatusByClientDri" +
            "verIdResponse")]
        GetGPSHistoryResponse GetStatusByClientDriverId(GetStatusByClientDriverIdRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetGPSHistory", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetGPSHistoryRespo" +
            "nse")]
        GetGPSHistoryResponse GetGPSHistory(GetGPSHistoryRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetGPSHistoryByCl" +
            "ientId", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetGPSHistoryByClientIdRes" +
            "ponse")]
        GetGPSHistoryResponse GetGPSHistoryByClientId(GetGPSHistoryByClientIdRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetPrimaryGroup", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetPrimaryGroupRes" +
            "ponse")]
        GetPrimaryGroupResponse GetPrimaryGroup(GetPrimaryGroupRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/SetPrimaryGroup", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/SetPrimaryGroupRes" +
            "ponse")]
        EmptyResponse SetPrimaryGroup(SetPrimaryGroupRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/AssignDrivers", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/AssignDriversRe" +
            "sponse")]
        EmptyResponse AssignDrivers(AssignDriversRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetDailyBusinessV" +
            "sPersonalVehicleMileage", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetDailyBusiness" +
            "VsPersonalVehicleMileageResponse")]
        GetVehicleMileageUsageResponse GetDailyBusinessVsPersonalVehicleMileage(GetVehicleMileageUsageRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetFleetVehicles", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetFleetVehicle" +
            "sResponse")]
        GetFleetVehiclesResponse GetFleetVehicles(GetFleetVehiclesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetRecentAssigne" +
            "dVehicles", ReplyAction="http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetRecentAssignedVehicle" +
            "sResponse")]
        GetRecentAssignedVehiclesResponse GetRecentAssignedVehicles(GetRecentAssignedVehiclesRequest request);
    }
}
