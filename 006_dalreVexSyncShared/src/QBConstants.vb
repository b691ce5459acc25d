''' <summary>
''' Defines one enum of named columns for each record kind: customers, vendors, bills, purchase
''' orders, item receipts, estimates, invoices, received payments, sales orders, sales receipts and
''' time cards. Each enum numbers its members from 0 in declaration order. Every enum opens with the
''' same nine System members in the same order, so those share the values 0 to 8 in all of them, and
''' the record-specific columns start at 9. Members with the same name in different enums usually
''' carry different numbers. CommentField holds a separate lowercase string.
''' </summary>
Public Class QBConstants

  ''' <summary>
  ''' ExistingCustomer is 9 and IsActive, the last member, is 65, so this enum has 66 values.
  ''' </summary>
  Public Enum CustomerColumns
    ''' <summary>
    ''' Members take their values in declaration order from 0, so inserting or moving one renumbers
    ''' every later member of this enum.
    ''' </summary>
    SystemSubmissionKey
    SystemFilter
    SystemSuccess
    SystemIndex
    SystemReplaceCount
    SystemGroupName
    SystemEmailTo
    SystemEmailSubject
    SystemEmailMessage
    ExistingCustomer
    ParentCustomer
    Name
    CompanyName
    OpeningBalance
    OpeningBalanceDate
    Salutation
    FirstName
    MiddleInitial
    LastName
    Contact
    Phone
    Fax
    AltPhone
    AltContact
    Email
    ''' <summary>
    ''' Bill1 to Bill4 are the consecutive values 25 to 28, and Ship1 to Ship4 are 37 to 40.
    ''' </summary>
    Bill1
    Bill2
    Bill3
    Bill4
    BillCity
    BillState
    BillZip
    BillCountry
    BillNote
    Ship1
    Ship2
    Ship3
    Ship4
    ShipCity
    ShipState
    ShipZip
    ShipCountry
    ShipNote
    CustomerType
    Terms
    Rep
    SalesTaxCode
    SalesTaxItem
    ResaleNumber
    PriceLevel
    AccountNumber
    CreditLimit
    PreferedPayment
    CreditCardNo
    ExpireMonth
    ExpireYear
    NameOnCard
    CreditCardAddress
    CreditCardZip
    JobStatus
    JobStartDate
    JobProjectedEnd
    JobEndDate
    JobDescription
    JobType
    IsActive
  End Enum

  ''' <summary>
  ''' ExistingVendor is 9 and IsActive, the last member, is 52, giving 53 values.
  ''' </summary>
  Public Enum VendorColumns
    SystemSubmissionKey
    SystemFilter
    SystemSuccess
    SystemIndex
    SystemReplaceCount
    SystemGroupName
    SystemEmailTo
    SystemEmailSubject
    SystemEmailMessage
    ExistingVendor
    Name
    CompanyName
    Salutation
    FirstName
    MiddleInitial
    LastName
    JobTitle
    Contact
    Phone
    Fax
    AltPhone
    AltContact
    Email
    ''' <summary>
    ''' Vendor1 to Vendor4 are 23 to 26 here, unlike BillColumns, where the same names are 10 to 13.
    ''' </summary>
    Vendor1
    Vendor2
    Vendor3
    Vendor4
    VendorCity
    VendorState
    VendorZip
    VendorCountry
    VendorNote
    Ship1
    Ship2
    Ship3
    Ship4
    ShipCity
    ShipState
    ShipZip
    ShipCountry
    ShipNote
    VendorTypeRef
    ClassRef
    NameOnCheck
    AccountNumber
    Notes
    CreditLimit
    VendorTaxIdent
    IsVendorEligibleFor1099
    BillingRateRef
    CurrencyRef
    TermsRef
    IsActive
  End Enum

  ''' <summary>
  ''' VendorRef is 9 and Comment, the last member, is 60. The header columns are followed by the
  ''' Check, Credit, Expense and Item groups.
  ''' </summary>
  Public Enum BillColumns
    SystemSubmissionKey
    SystemFilter
    SystemSuccess
    SystemIndex
    SystemReplaceCount
    SystemGroupName
    SystemEmailTo
    SystemEmailSubject
    SystemEmailMessage
    VendorRef
    Vendor1
    Vendor2
    Vendor3
    Vendor4
    VendorCity
    VendorState
    VendorZip
    VendorCountry
    VendorNote
    APAccountRef
    TxnDate
    DueDate
    RefNumber
    TermsRef
    Memo
    IsTaxIncluded
    SalesTaxCodeRef
    ExchangeRate
    CheckBankAccountRef
    CheckAPAccountRef
    CheckIsToBePrinted
    CheckRefNumber
    CheckMemo
    CreditCardAccountRef
    CreditAPAccountRef
    CreditRefNumber
    CreditMemo
    ''' <summary>
    ''' The expense columns run from 37 (ExpenseAccountRef) to 43, and the item columns from 44
    ''' (ItemRef) to 59.
    ''' </summary>
    ExpenseAccountRef
    ExpenseAmount
    ExpenseMemo
    ExpenseCustomerRef
    ExpenseClassRef
    ExpenseSalesTaxCodeRef
    ExpenseSalesRepRef
    ItemRef
    ItemInventorySiteRef
    ItemInventorySiteLocationRef
    ItemSerialNumber
    ItemLotNumber
    ItemDesc
    ItemQuantity
    ItemUnitOfMeasure
    ItemCost
    ItemAmount
    ItemCustomerRef
    ItemClassRef
    ItemSalesTaxCodeRef
    ItemBillableStatus
    ItemOverrideAccountRef
    ItemSalesRepRef
    Comment
  End Enum

  ''' <summary>
  ''' Vendor is 9 and Comment is 60, so this enum has 61 values, the same count as BillColumns but
  ''' in a different order.
  ''' </summary>
  Public Enum PurchaseOrderColumns
    SystemSubmissionKey
    SystemFilter
    SystemSuccess
    SystemIndex
    SystemReplaceCount
    SystemGroupName
    SystemEmailTo
    SystemEmailSubject
    SystemEmailMessage
    Vendor
    ClassRef
    ShipToEntityRef
    InventorySiteRef
    Template
    TxnDate
    RefNumber
    Vendor1
    Vendor2
    Vendor3
    Vendor4
    VendorCity
    VendorState
    VendorZip
    VendorCountry
    VendorNote
    Ship1
    Ship2
    Ship3
    Ship4
    ShipCity
    ShipState
    ShipZip
    ShipCountry
    ShipNote
    TermsRef
    DueDate
    ExpectedDate
    ShipMethodRef
    FOB
    Memo
    VendorMsg
    IsToBePrinted
    IsToBeEmailed
    Other1
    Other2
    ExchangeRate
    ''' <summary>
    ''' The item line columns run from ItemRef at 46 to ItemOther2 at 58.
    ''' </summary>
    ItemRef
    ItemManufacturerPartNumber
    ItemDesc
    ItemQuantity
    ItemUnitOfMeasure
    ItemRate
    ItemClassRef
    ItemInventorySiteLocationRef
    ItemCustomerRef
    ItemServiceDate
    ItemSalesTaxCodeRef
    ItemOverrideAccountRef
    ItemOther1
    ItemOther2
    Comment
  End Enum

  ''' <summary>
  ''' VendorRef is 9 and Comment is 41. Without vendor address or Check and Credit columns, ItemRef
  ''' lands at 25 here, against 44 in BillColumns.
  ''' </summary>
  Public Enum ItemReceiptColumns
    SystemSubmissionKey
    SystemFilter
    SystemSuccess
    SystemIndex
    SystemReplaceCount
    SystemGroupName
    SystemEmailTo
    SystemEmailSubject
    SystemEmailMessage
    VendorRef
    APAccountRef
    TxnDate
    RefNumber
    Memo
    IsTaxIncluded
    SalesTaxCodeRef
    ExchangeRate
    ExpenseAccountRef
    ExpenseAmount
    ExpenseMemo
    ExpenseCustomerRef
    ExpenseClassRef
    ExpenseSalesTaxCodeRef
    ExpenseBillableStatus
    ExpenseSalesRepRef
    ItemRef
    ItemInventorySiteRef
    ItemInventorySiteLocationRef
    ItemSerialNumber
    ItemLotNumber
    ItemDesc
    ItemQuantity
    ItemUnitOfMeasure
    ItemCost
    ItemAmount
    ItemCustomerRef
    ItemClassRef
    ItemSalesTaxCodeRef
    ItemBillableStatus
    ItemOverrideAccountRef
    ItemSalesRepRef
    Comment
  End Enum

  ''' <summary>
  ''' Customer is 9. Here LineTax is 53, Comment 54 and Amount 55, while InvoiceColumns places
  ''' Amount 55 before LineTax 56 and Comment 57.
  ''' </summary>
  Public Enum EstimateColumns
    SystemSubmissionKey
    SystemFilter
    SystemSuccess
    SystemIndex
    SystemReplaceCount
    SystemGroupName
    SystemEmailTo
    SystemEmailSubject
    SystemEmailMessage
    Customer
    EstimateClass
    Template
    Rep
    Tax
    CustomerTax
    Terms
    Message
    EstimateNumber
    EstimateDate
    Memo
    Bill1
    Bill2
    Bill3
    Bill4
    BillCity
    BillState
    BillZip
    BillCountry
    BillNote
    Ship1
    Ship2
    Ship3
    Ship4
    ShipCity
    ShipState
    ShipZip
    ShipCountry
    ShipNote
    PONumber
    DueDate
    FOB
    Other
    IsActive
    ToBeEmailed
    Item
    Description
    Qty
    UOM
    Cost
    Markup
    ItemClass
    Other1
    Other2
    LineTax
    Comment
    Amount
  End Enum

  ''' <summary>
  ''' Customer is 9, and ARAccount, the last member, is 61, giving 62 values.
  ''' </summary>
  Public Enum InvoiceColumns
    SystemSubmissionKey
    SystemFilter
    SystemSuccess
    SystemIndex
    SystemReplaceCount
    SystemGroupName
    SystemEmailTo
    SystemEmailSubject
    SystemEmailMessage
    Customer
    InvoiceClass
    Template
    Rep
    ShipMethod
    Tax
    CustomerTax
    Terms
    Message
    InvoiceNumber
    InvoiceDate
    Memo
    Bill1
    Bill2
    Bill3
    Bill4
    BillCity
    BillState
    BillZip
    BillCountry
    BillNote
    Ship1
    Ship2
    Ship3
    Ship4
    ShipCity
    ShipState
    ShipZip
    ShipCountry
    ShipNote
    PONumber
    DueDate
    FOB
    Other
    ToBePrinted
    ToBeEmailed
    IsPending
    Item
    Description
    Qty
    UOM
    Cost
    ItemClass
    Other1
    Other2
    ServiceDate
    Amount
    LineTax
    Comment
    InventorySite
    InventorySiteLocation
    SalesOrderNum
    ARAccount
  End Enum

  ''' <summary>
  ''' CustomerRef is 9, and the per-line payment columns run from LineTxnID at 18 to
  ''' LineDiscountClassRef at 22, giving 23 values in all.
  ''' </summary>
  Public Enum ReceivePaymentColumns
    SystemSubmissionKey
    SystemFilter
    SystemSuccess
    SystemIndex
    SystemReplaceCount
    SystemGroupName
    SystemEmailTo
    SystemEmailSubject
    SystemEmailMessage
    CustomerRef
    ArAccountRef
    TxnDate
    RefNumber
    TotalAmount
    PaymentMethodRef
    Memo
    DepositToAccountRef
    IsAutoApply
    LineTxnID
    LinePaymentAmount
    LineDiscountAmount
    LineDiscountAccountRef
    LineDiscountClassRef
  End Enum

  ''' <summary>
  ''' Customer is 9 and ShipDate, the last member, is 58, after the two inventory site columns.
  ''' </summary>
  Public Enum SalesOrderColumns
    SystemSubmissionKey
    SystemFilter
    SystemSuccess
    SystemIndex
    SystemReplaceCount
    SystemGroupName
    SystemEmailTo
    SystemEmailSubject
    SystemEmailMessage
    Customer
    SalesOrderClass
    Template
    Rep
    ShipMethod
    Tax
    CustomerTax
    Terms
    Message
    SalesOrderNumber
    SalesOrderDate
    Memo
    Bill1
    Bill2
    Bill3
    Bill4
    BillCity
    BillState
    BillZip
    BillCountry
    BillNote
    Ship1
    Ship2
    Ship3
    Ship4
    ShipCity
    ShipState
    ShipZip
    ShipCountry
    ShipNote
    PONumber
    DueDate
    FOB
    Other
    ToBePrinted
    ToBeEmailed
    Item
    Description
    Qty
    UOM
    Cost
    ItemClass
    Other1
    Other2
    Amount
    LineTax
    Comment
    InventorySite
    InventorySiteLocation
    ShipDate
  End Enum

  ''' <summary>
  ''' Customer is 9 and InventorySiteLocation, the last member, is 58. There is no Terms member;
  ''' CheckNumber is 38 and PaymentMethod is 39.
  ''' </summary>
  Public Enum SalesReceiptColumns
    SystemSubmissionKey
    SystemFilter
    SystemSuccess
    SystemIndex
    SystemReplaceCount
    SystemGroupName
    SystemEmailTo
    SystemEmailSubject
    SystemEmailMessage
    Customer
    SalesReceiptClass
    Template
    Rep
    ShipVia
    Tax
    CustomerTax
    Message
    SalesReceiptNumber
    SalesReceiptDate
    Memo
    Bill1
    Bill2
    Bill3
    Bill4
    BillCity
    BillState
    BillZip
    BillCountry
    BillNote
    Ship1
    Ship2
    Ship3
    Ship4
    ShipCity
    ShipState
    ShipZip
    ShipCountry
    ShipNote
    CheckNumber
    PaymentMethod
    DueDate
    FOB
    Other
    ToBePrinted
    ToBeEmailed
    Item
    Description
    Qty
    UOM
    Cost
    ItemClass
    Other1
    Other2
    ServiceDate
    Amount
    LineTax
    Comment
    InventorySite
    InventorySiteLocation
  End Enum

  ''' <summary>
  ''' The shortest enum: TimeCardDate is 9 and Notes is 17, giving 18 values.
  ''' </summary>
  Public Enum TimeCardColumns
    SystemSubmissionKey
    SystemFilter
    SystemSuccess
    SystemIndex
    SystemReplaceCount
    SystemGroupName
    SystemEmailTo
    SystemEmailSubject
    SystemEmailMessage
    TimeCardDate
    Name
    Customer
    ServiceItem
    Billable
    PayrollItem
    TimeCardClass
    Duration
    Notes
  End Enum

  ''' <summary>
  ''' A string, unlike the Comment enum members, which are integers such as 60 in BillColumns.
  ''' </summary>
  Public Const CommentField As String = "comment"
End Class
