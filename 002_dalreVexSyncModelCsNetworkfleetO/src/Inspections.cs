/*
 * An inspection result with type and id from "@" keys, lastCheck, milStatus and emissionStatus
 * text, a DtcList and an InspectionList.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Inspections {
        [Newtonsoft.Json.JsonProperty("@type")]
        public string type;
        [Newtonsoft.Json.JsonProperty("@id")]
        public int id;
        public string lastCheck;
        public string milStatus;
        public string emissionStatus;
        public DtcList dtcList;
        public InspectionList inspectionList;

        /// <summary>
        /// Both nested objects are created ahead of time; DtcList has no fields, so its content is
        /// never kept.
        /// </summary>
        public Inspections() {
            this.dtcList = new DtcList();
            this.inspectionList = new InspectionList();
        }
    }
}
