/*
 * Reads one JSON vehicles reply with Newtonsoft.Json into both the vehicle page type and the plain
 * paging type. It checks that "@"-prefixed keys, nested value objects, alias entries and id lists
 * land on the matching fields.
 */
using dalreVex.Sync.ModelCs.NetworkfleetObjects;
using Newtonsoft.Json;
using Xunit;

namespace dalreVex.Sync.ModelCs.Tests
{
    public class VehicleReplyTests
    {
        // One page of a Networkfleet "vehicles?" reply, read the way the Networkfleet client reads it.
        const string Reply = @"{""@type"":""vehicles"",""index"":0,""limit"":100,""count"":1,""total"":3,
            ""vehicle"":[{""@id"":42,""vin"":{""@readOnly"":true,""value"":""1FT123""},""label"":""Truck 7"",
            ""alias"":{""entry"":[{""@key"":""Unit"",""value"":""U-7""}]},""deviceSerialNumber"":{""@readOnly"":true,""value"":""SN42""},
            ""year"":2016,""groupIds"":{""id"":[5,6]},""odometer"":{""@units"":""MI"",""@timestamp"":""2018-04-01T03:04:15Z"",""@readOnly"":""true"",""value"":1234.5}}]}";

        [Fact]
        public void PagedVehicleReplyFillsVehicleAndPaging()
        {
            // The same text is read twice because the paging totals and the vehicle list are
            // checked on separate types.
            var page = JsonConvert.DeserializeObject<PagedVehicleResult>(Reply);
            var paged = JsonConvert.DeserializeObject<Paged>(Reply);

            Assert.Equal(3, paged.total);
            // An index of 0 plus a count of 1 gives 1, the position just after this page.
            Assert.Equal(1, paged.index + paged.count);
            var v = Assert.Single(page.vehicle);
            Assert.Equal(42, v.id);
            Assert.True(v.vin.readOnly);
            Assert.Equal("SN42", v.deviceSerialNumber.value);
            Assert.Equal("U-7", Assert.Single(v.alias.entry).value);
            Assert.Equal("Unit", v.alias.entry[0].key);
            Assert.Equal("MI", v.odometer.units);
            Assert.Equal(1234.5, v.odometer.value);
            Assert.Equal(new[] { 5, 6 }, v.groupIds.id);
            // The reply has no driverId key, so the field keeps its null default.
            Assert.Null(v.driverId);
        }
    }
}
