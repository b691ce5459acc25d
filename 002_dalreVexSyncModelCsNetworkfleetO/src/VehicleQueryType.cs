/*
 * Lists the ways of picking vehicles; Id and Query reuse the values of VehicleAlias and
 * AllVehicles.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects
{
    public enum VehicleQueryType
    {
        VehicleAlias,
        VehicleSerialNumber,
        VehicleLabel,
        AllVehicles,
        Id = VehicleAlias,
        Query = AllVehicles
    }
}
