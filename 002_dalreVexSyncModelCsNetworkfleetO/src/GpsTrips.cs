/*
 * Holds GpsTrip items with DateTime bounds, which stay DateTime.MinValue if never set; the list
 * starts empty.
 */
using System;
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class GpsTrips {
        public List<GpsTrip> trips;
        public DateTime startDate;
        public DateTime stopDate;

        public GpsTrips() {
            this.trips = new List<GpsTrip>();
        }
    }
}
