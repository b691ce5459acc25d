/*
 * A window running from a start hour and minute to an end hour and minute on a given day.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class TimeWindow {
        public int startHour;
        public int startMinute;
        public int endHour;
        public int endMinute;
        public int day;
    }
}
