/*
 * A position report with driver, funding source and date as text, coordinates as doubles, and
 * time, heading and speed as long values.
 */
namespace dalreVex.Sync.ModelCs.LanraZoObjects {
    public class trackingRequest {
        public string DriverID;
        public string FundingSource;
        public string TravelDate;

        public double Latitude;
        public double Longitude;

        public long RecordTime;
        public long Heading;
        public long Speed;
    }
}
