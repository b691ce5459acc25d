/*
 * Holds two include flags read from "@"-prefixed keys, plus a list of ids that starts empty.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class AdditionalAliases {
        /// <summary>
        /// Both flags are strings, so callers compare text rather than test a bool.
        /// </summary>
        [Newtonsoft.Json.JsonProperty("@includeVIN")]
        public string includeVIN;
        [Newtonsoft.Json.JsonProperty("@includeLicensePlate")]
        public string includeLicensePlate;

        public List<int> id;

        public AdditionalAliases() {
            this.id = new List<int>();
        }
    }
}
