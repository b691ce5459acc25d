' Declares the contract a connector implements. Four nested enums name the fields of customer,
' invoice, sales order and quote records. The members connect with a server and company name, and
' take one DataTable per record kind through a Process function. They also return customer and
' item lists as DataTables, hand back log lines, and disconnect. Each enum opens with the same
' nine System members, so those names share the values 0 to 8 in every enum.
Imports System.Data

Public Interface ISage50

  ''' <summary>
  ''' Values start at 0 (SystemSubmissionKey) and rise in declaration order, so CustomerID is 9 and
  ''' CreditStatus is 84. Inserting a member anywhere but the end shifts the value of every member
  ''' after it.
  ''' </summary>
  Enum CustomerColumns
    SystemSubmissionKey
    SystemFilter
    SystemSuccess
    SystemIndex
    SystemReplaceCount
    SystemGroupName
    SystemEmailTo
    SystemEmailSubject
    SystemEmailMessage
    CustomerID
    CustomerName
    IsProspect
    IsInactive
    AccountNumber
    Phone1
    Phone2
    Fax
    Email
    ''' <summary>
    ''' The Bill group, BillPrefix through BillNotes (18 to 37), and the Ship group (38 to 57)
    ''' mirror each other field for field, so each Ship member's value is its Bill counterpart plus
    ''' 20.
    ''' </summary>
    BillPrefix
    BillFirstName
    BillMiddleInitial
    BillLastName
    BillSuffix
    BillCompanyName
    BillTitle
    BillPhone1
    BillPhone2
    BillFax
    BillEmail
    BillGender
    BillAddress1
    BillAddress2
    BillCity
    BillState
    BillZip
    BillCountry
    BillSalesTaxCode
    BillNotes
    ShipPrefix
    ShipFirstName
    ShipMiddleInitial
    ShipLastName
    ShipSuffix
    ShipCompanyName
    ShipTitle
    ShipPhone1
    ShipPhone2
    ShipFax
    ShipEmail
    ShipGender
    ShipAddress1
    ShipAddress2
    ShipCity
    ShipState
    ShipZip
    ShipCountry
    ShipSalesTaxCode
    ShipNotes
    Category
    WebSiteUrl
    Custom1
    Custom2
    Custom3
    Custom4
    Custom5
    CustomerSince
    SalesRepresentativeReference
    UsualSalesAccountReference
    OpenPurchaseOrderNumber
    ShipVia
    ResaleNumber
    PriceLevelColumn
    UseEmailToDeliverForms
    ReplaceInventoryItemIDWithPartNumber
    ReplaceInventoryItemIDWithUPC
    PaymentMethod
    CashAccount
    TermsPaymentTimeFrame
    TermsDueDays
    TermsUseDiscounts
    TermsDiscountDays
    TermsDiscountPercent
    TermsChargeInterest
    TermsCreditLimit
    CreditStatus
  End Enum

  ''' <summary>
  ''' These values match SalesOrderColumns and QuoteColumns through ShipVia (22), though the names
  ''' at 10, 18 and 19 differ. After that they diverge: DiscountDate and DiscountAmount take 23 and
  ''' 24, so TermsDescription is 25 here but 23 in the other two.
  ''' </summary>
  Enum InvoiceColumns
    SystemSubmissionKey
    SystemFilter
    SystemSuccess
    SystemIndex
    SystemReplaceCount
    SystemGroupName
    SystemEmailTo
    SystemEmailSubject
    SystemEmailMessage
    CustomerReference
    InvoiceNumber
    ShipToName
    ShipToAddress1
    ShipToAddress2
    ShipToCity
    ShipToState
    ShipToZip
    ShipToCountry
    InvoiceDate
    DueDate
    DropShip
    CustomerPurchaseOrderNumber
    ShipVia
    DiscountDate
    DiscountAmount
    TermsDescription
    SalesRepresentativeReference
    ARAccount
    SalesTaxCodeReference
    ''' <summary>
    ''' The payment block, PaymentAmount (29) through PaymentCCNote (46), has no counterpart in the
    ''' sales order or quote enums. That is why LineQuantity lands at 47 here against 27 there.
    ''' </summary>
    PaymentAmount
    PaymentDepositTicket
    PaymentReference
    PaymentReceiptNumber
    PaymentARAccount
    PaymentDate
    PaymentMethod
    PaymentCCLastFourDigits
    PaymentCCExpireDate
    PaymentCCName
    PaymentCCAddress1
    PaymentCCAddress2
    PaymentCCCity
    PaymentCCState
    PaymentCCZip
    PaymentCCCountry
    PaymentCCAuthorizeCode
    PaymentCCNote
    LineQuantity
    LineInventoryItemReference
    LineDescription
    ''' <summary>
    ''' LineARAccount exists only in this enum, so LineUnitPrice through LineJobReference sit one
    ''' step further from LineQuantity than in the other two enums.
    ''' </summary>
    LineARAccount
    LineUnitPrice
    LineSalesTaxType
    LineAmount
    LineJobReference
  End Enum

  ''' <summary>
  ''' SalesOrderColumns and QuoteColumns have the same length and order, differing only in the names
  ''' at 10, 18 and 19, so a value means the same position in both.
  ''' </summary>
  Enum SalesOrderColumns
    SystemSubmissionKey
    SystemFilter
    SystemSuccess
    SystemIndex
    SystemReplaceCount
    SystemGroupName
    SystemEmailTo
    SystemEmailSubject
    SystemEmailMessage
    CustomerReference
    SalesOrderNumber
    ShipToName
    ShipToAddress1
    ShipToAddress2
    ShipToCity
    ShipToState
    ShipToZip
    ShipToCountry
    SalesOrderDate
    ShipByDate
    DropShip
    CustomerPurchaseOrderNumber
    ShipVia
    TermsDescription
    SalesRepresentativeReference
    ARAccount
    SalesTaxCodeReference
    LineQuantity
    LineInventoryItemReference
    LineDescription
    LineUnitPrice
    LineSalesTaxType
    LineAmount
    LineJobReference
  End Enum

  Enum QuoteColumns
    SystemSubmissionKey
    SystemFilter
    SystemSuccess
    SystemIndex
    SystemReplaceCount
    SystemGroupName
    SystemEmailTo
    SystemEmailSubject
    SystemEmailMessage
    CustomerReference
    QuoteNumber
    ShipToName
    ShipToAddress1
    ShipToAddress2
    ShipToCity
    ShipToState
    ShipToZip
    ShipToCountry
    QuoteDate
    GoodThroughDate
    DropShip
    CustomerPurchaseOrderNumber
    ShipVia
    TermsDescription
    SalesRepresentativeReference
    ARAccount
    SalesTaxCodeReference
    LineQuantity
    LineInventoryItemReference
    LineDescription
    LineUnitPrice
    LineSalesTaxType
    LineAmount
    LineJobReference
  End Enum

  Function Connect(ByVal ServerName As String, ByVal CompanyName As String, ByVal DebugMode As Boolean) As Boolean
  ReadOnly Property IsConnected As Boolean
  ''' <summary>
  ''' Each Process function reports one Boolean for the whole table. The only per-row channel in the
  ''' signature is the DataTable itself, a reference type the implementation can write to.
  ''' </summary>
  Function ProcessQuote(ByVal ResultTable As DataTable) As Boolean
  Function ProcessSalesOrder(ByVal ResultTable As DataTable) As Boolean
  Function ProcessSalesInvoice(ByVal ResultTable As DataTable) As Boolean
  Function ProcessCustomer(ByVal ResultTable As DataTable) As Boolean
  Function GetCustomerList() As Data.DataTable
  Function GetItemList() As Data.DataTable
  ''' <summary>
  ''' Log lines come back as List(Of String) here, while IServiceCEO.ReturnLogData returns an
  ''' untyped ArrayList whose items need casting.
  ''' </summary>
  Function ReturnLogData() As List(Of String)
  Sub Disconnect()

End Interface
