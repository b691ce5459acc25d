' Gives upgrade steps a per-source table of old export type names, grouped in nested classes by
' data source. Each constant maps to today's ExportType code or to None. Because the values are
' compile-time constants, a step can compare a stored job's export type with, for example,
' InQB._Invoice without any lookup at run time.
Imports dalreVex.Sync.Model.SharedConstants

' The export type codes of the releases that the upgrade steps name. A type that this release still has
' keeps its code; one it no longer has is None, which no stored job carries.
Partial Public Class UpgradeHelper
    Private Const None As Integer = -1

    ''' <summary>
    ''' Inheriting [Shared].InQB makes that class's members reachable through this name as well, and
    ''' any constant declared here with the same name shadows the inherited one.
    ''' </summary>
    Private Class InQB
        Inherits [Shared].InQB
        ''' <summary>
        ''' Among the item kinds, only inventory items keep a code (UQBItem). Non-inventory and
        ''' service items, journal entry, purchase, credit memo and transfer all map to None.
        ''' </summary>
        Public Const _Customer As Integer = ExportType.UQBCustomer, _Item_Inventory As Integer = ExportType.UQBItem, _Vendor As Integer = ExportType.UQBVendor,
            _Employee As Integer = ExportType.UQBEmployee, _ShipTo As Integer = ExportType.UQBShipToAddress, _Invoice As Integer = ExportType.QInvoice,
            _Sales_Receipt As Integer = ExportType.QSalesReceipt, _Estimate As Integer = ExportType.QEstimate, _Bill As Integer = ExportType.QBill,
            _Sales_Order As Integer = ExportType.QSalesOrder, _Purchase_Order As Integer = ExportType.QPurchaseOrder,
            _Item_NonInventory As Integer = None, _Item_Service As Integer = None, _Journal_Entry As Integer = None, _Purchase As Integer = None,
            _Credit_Memo As Integer = None, _Transfer As Integer = None
    End Class

    Private Class QBO
        ''' <summary>
        ''' Here the service item kind keeps UQOItem while inventory and non-inventory items map to
        ''' None, the reverse of InQB.
        ''' </summary>
        Public Const _Customer As Integer = ExportType.UQOCustomer, _Item_Service As Integer = ExportType.UQOItem, _Vendor As Integer = ExportType.UQOVendor,
            _Employee As Integer = None, _Item_Inventory As Integer = None, _Item_NonInventory As Integer = None, _Payment As Integer = None,
            _Vendor_Payment As Integer = None, _Credit_Memo As Integer = None
    End Class

    Private Class MySQL
        Public Const _Main As Integer = ExportType.UMySql
    End Class

    ''' <summary>
    ''' From here down every constant is None, so steps that name these sources match no stored job.
    ''' </summary>
    Private Class PostgreSQL
        Public Const _Main As Integer = None
    End Class

    Private Class Infusionsoft
        Public Const _Contact As Integer = None, _Opportunity As Integer = None
    End Class

    Private Class Salesforce
        Public Const _Account As Integer = None, _Opportunity As Integer = None
    End Class

    Private Class Ebay
        Public Const _Main As Integer = None
    End Class

    Private Class InURL
        Public Const _Customer As Integer = None, _Vendor As Integer = None
    End Class

    Private Class InFlow
        Public Const _Main As Integer = None, _TimeSheet As Integer = None
    End Class
End Class
