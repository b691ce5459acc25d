/*
 * A per-trip report with driver, trip, date, stop type and status as text, and arrival and
 * departure times as long values.
 */
namespace dalreVex.Sync.ModelCs.LanraZoObjects {
    public class performanceRequest {
        public string DriverID;
        public string BrokerTripId;
        public string TravelDate;
        public string StopType;
        public string TripStatus;
        public long ActualArrTime;
        public long ActualDepTime;
        public string FundingSource;
    }
}
