/*
 * Binds a driver record: "@id" comes from an attribute-style key and the rest binds by field name,
 * with a nested alias, preferences, phone numbers and assigned vehicle ids.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Driver {

        [Newtonsoft.Json.JsonProperty("@id")]
        public int id;
        public string firstName;
        public string lastName;
        public Alias alias;
        public string timeZone;
        public string locale;
        public string contactMethod;
        public string emailAddress;
        public List<Preference> preference;
        public List<PhoneNumber> phoneNumber;
        public CreatedTimestamp createdTimestamp;
        public ModifiedTimestamp modifiedTimestamp;
        public string pin;
        public string notes;
        public AssignedVehicleIds assignedVehicleIds;
        public bool active;
        public string currentAutomaticDriverId;

        /// <summary>
        /// The constructor creates the alias, both lists and assignedVehicleIds, so code can add to
        /// them without null checks. With Json.NET's default settings, deserialized items are added
        /// to these existing objects. The two timestamps are not created and stay null when absent.
        /// </summary>
        public Driver() {
            this.alias = new Alias();
            this.preference = new List<Preference>();
            this.phoneNumber = new List<PhoneNumber>();
            this.assignedVehicleIds = new AssignedVehicleIds();
        }
    }
}
