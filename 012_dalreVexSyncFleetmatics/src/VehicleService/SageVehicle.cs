using System.Diagnostics;

namespace dalreVex.Sync.Fleetmatics.VehicleService
{
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name = "SageVehicle", Namespace = "http://wcf.sage-quest.com/v1.0/Services/VehicleService")]
    [System.SerializableAttribute()]
    public class SageVehicle : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    {

        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ClientVehicleIdField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private decimal CostField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.DateTime CreatedDateField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DeviceCodeField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private int DeviceIdField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private int DriverIdField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private bool HasNavigationDeviceField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private double InitialMileageField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string NotesField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private double OdometerField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string VINField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private int VehicleIdField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string VehicleMakeField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string VehicleModelField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string VehicleNameField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<int> VehicleYearField;

        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData
        {
            get
            {
                return this.extensionDataField;
            }
            set
            {
                this.extensionDataField = value;
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ClientVehicleId
        {
            get
            {
                return this.ClientVehicleIdField;
            }
            set
            {
                if ((object.ReferenceEquals(this.ClientVehicleIdField, value) != true))
                {
                    this.ClientVehicleIdField = value;
                    this.RaisePropertyChanged("ClientVehicleId");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public decimal Cost
        {
            get
            {
                return this.CostField;
            }
            set
            {
                if ((this.CostField.Equals(value) != true))
                {
                    this.CostField = value;
                    this.RaisePropertyChanged("Cost");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime CreatedDate
        {
            get
            {
                return this.CreatedDateField;
            }
            set
            {
                if ((this.CreatedDateField.Equals(value) != true))
                {
                    this.CreatedDateField = value;
                    this.RaisePropertyChanged("CreatedDate");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string DeviceCode
        {
            get
            {
                return this.DeviceCodeField;
            }
            set
            {
                if ((object.ReferenceEquals(this.DeviceCodeField, value) != true))
                {
                    this.DeviceCodeField = value;
                    this.RaisePropertyChanged("DeviceCode");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public int DeviceId
        {
            get
            {
                return this.DeviceIdField;
            }
            set
            {
                if ((this.DeviceIdField.Equals(value) != true))
                {
                    this.DeviceIdField = value;
                    this.RaisePropertyChanged("DeviceId");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public int DriverId
        {
            get
            {
                return this.DriverIdField;
            }
            set
            {
                if ((this.DriverIdField.Equals(value) != true))
                {
                    this.DriverIdField = value;
                    this.RaisePropertyChanged("DriverId");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public bool HasNavigationDevice
        {
            get
            {
                return this.HasNavigationDeviceField;
            }
            set
            {
                if ((this.HasNavigationDeviceField.Equals(value) != true))
                {
                    this.HasNavigationDeviceField = value;
                    this.RaisePropertyChanged("HasNavigationDevice");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public double InitialMileage
        {
            get
            {
                return this.InitialMileageField;
            }
            set
            {
                if ((this.InitialMileageField.Equals(value) != true))
                {
                    this.InitialMileageField = value;
                    this.RaisePropertyChanged("InitialMileage");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Notes
        {
            get
            {
                return this.NotesField;
            }
            set
            {
                if ((object.ReferenceEquals(this.NotesField, value) != true))
                {
                    this.NotesField = value;
                    this.RaisePropertyChanged("Notes");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public double Odometer
        {
            get
            {
                return this.OdometerField;
            }
            set
            {
                if ((this.OdometerField.Equals(value) != true))
                {
                    this.OdometerField = value;
                    this.RaisePropertyChanged("Odometer");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string VIN
        {
            get
            {
                return this.VINField;
            }
            set
            {
                if ((object.ReferenceEquals(this.VINField, value) != true))
                {
                    this.VINField = value;
                    this.RaisePropertyChanged("VIN");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public int VehicleId
        {
            get
            {
                return this.VehicleIdField;
            }
            set
            {
                if ((this.VehicleIdField.Equals(value) != true))
                {
                    this.VehicleIdField = value;
                    this.RaisePropertyChanged("VehicleId");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string VehicleMake
        {
            get
            {
                return this.VehicleMakeField;
            }
            set
            {
                if ((object.ReferenceEquals(this.VehicleMakeField, value) != true))
                {
                    this.VehicleMakeField = value;
                    this.RaisePropertyChanged("VehicleMake");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string VehicleModel
        {
            get
            {
                return this.VehicleModelField;
            }
            set
            {
                if ((object.ReferenceEquals(this.VehicleModelField, value) != true))
                {
                    this.VehicleModelField = value;
                    this.RaisePropertyChanged("VehicleModel");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string VehicleName
        {
            get
            {
                return this.VehicleNameField;
            }
            set
            {
                if ((object.ReferenceEquals(this.VehicleNameField, value) != true))
                {
                    this.VehicleNameField = value;
                    this.RaisePropertyChanged("VehicleName");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<int> VehicleYear
        {
            get
            {
                return this.VehicleYearField;
            }
            set
            {
                if ((this.VehicleYearField.Equals(value) != true))
                {
                    this.VehicleYearField = value;
                    this.RaisePropertyChanged("VehicleYear");
                }
            }
        }

        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;

        protected void RaisePropertyChanged(string propertyName)
        {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null))
            {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
}
