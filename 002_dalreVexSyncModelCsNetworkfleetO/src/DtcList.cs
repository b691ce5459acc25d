/*
 * A type with no fields; under default settings, any object content bound to it is dropped.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class DtcList {
    }
}
