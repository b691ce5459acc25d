// The data contracts of the generated VehicleService client (svcutil style, members as the client reads them).
namespace dalreVex.Sync.Fleetmatics.VehicleService {
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="SageVehicleStatus", Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService")]
    [System.SerializableAttribute()]
    public partial class SageVehicleStatus : object, System.Runtime.Serialization.IExtensibleDataObject {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get { return this.extensionDataField; } set { this.extensionDataField = value; } }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AddressCity { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AddressLine1 { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AddressLine2 { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AddressState { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AddressZip { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int AnalogReading { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AnalogReadingValue1 { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AnalogReadingValue2 { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public short Degrees { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public double DeltaDistance { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int DeltaTime { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int DeviceId { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string DeviceTimeZone { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int DeviceTimeZoneOffset { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public short Direction { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string DirectionName { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int DisplayState { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int DriverId { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int EngineMinutes { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string GeoFenceName { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int IdleTime { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<System.DateTime> IdleTimeStartUTC { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<System.DateTime> IgnitionOnUTC { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string IgnitionText { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime LastLocalUpdate { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string LastUpdate { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public double Latitude { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public double Longitude { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime MovementUTC { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public byte SensorBits { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public SageSensorValue[] SensorValues { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string State { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public double TotalDistance { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime UpdateUTC { get; set; }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="SageSensorValue", Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService")]
    [System.SerializableAttribute()]
    public partial class SageSensorValue : object, System.Runtime.Serialization.IExtensibleDataObject {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get { return this.extensionDataField; } set { this.extensionDataField = value; } }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string SensorName { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string SensorValue { get; set; }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="FMVehicle", Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService")]
    [System.SerializableAttribute()]
    public partial class FMVehicle : object, System.Runtime.Serialization.IExtensibleDataObject {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get { return this.extensionDataField; } set { this.extensionDataField = value; } }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ClientDriverId { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ClientVehicleId { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public decimal Cost { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string DeviceCode { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int DeviceId { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public bool HasNavigationDevice { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public double InitialMileage { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Notes { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public double Odometer { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string RegistrationNumber { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string VIN { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string VehicleMake { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string VehicleModel { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string VehicleName { get; set; }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<int> VehicleYear { get; set; }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="SageGroup", Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService")]
    [System.SerializableAttribute()]
    public partial class SageGroup : object, System.Runtime.Serialization.IExtensibleDataObject {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get { return this.extensionDataField; } set { this.extensionDataField = value; } }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="SageDriverAssignment", Namespace="http://wcf.sage-quest.com/v1.0/Services/VehicleService")]
    [System.SerializableAttribute()]
    public partial class SageDriverAssignment : object, System.Runtime.Serialization.IExtensibleDataObject {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData { get { return this.extensionDataField; } set { this.extensionDataField = value; } }
    }
}
