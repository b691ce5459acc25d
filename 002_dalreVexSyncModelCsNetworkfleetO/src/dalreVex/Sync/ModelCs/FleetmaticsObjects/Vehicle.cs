/*
 * A vehicle record in a separate namespace, with PascalCase field names, a decimal cost, a
 * nullable VehicleYear and a nested VehicleStatus.
 */
using System;

namespace dalreVex.Sync.ModelCs.FleetmaticsObjects {
    public class Vehicle {
        public string ClientVehicleId;
        public decimal Cost;
        public DateTime CreatedDate;
        public string DeviceCode;
        public Int32 DeviceId;
        public Int32 DriverId;
        public bool HasNavigationDevice;
        public double InitialMileage;
        public string Notes;
        public double Odometer;
        public string VIN;
        public Int32 VehicleId;
        public string VehicleMake;
        public string VehicleModel;
        public string VehicleName;
        /// <summary>
        /// Nullable, so a missing year reads as null while the other numeric fields read 0.
        /// </summary>
        public Nullable<Int32> VehicleYear;
        public string ClientDriverId;
        public string RegistrationNumber;
        public VehicleStatus VehicleStatus;

        /// <summary>
        /// VehicleStatus is created here, so it stays non-null until something sets it otherwise.
        /// </summary>
        public Vehicle() {
            this.VehicleStatus = new VehicleStatus();
        }
    }
}
