// Stand-in for Intuit.Ipp.Data of the QuickBooks Online SDK: the entities, parts and enums that
// dalreVex.Sync.QBO fills and reads, with only those members. As in the SDK, a value field is sent
// only when its ...Specified flag is set.
using System;
using System.Runtime.Serialization;

namespace Intuit.Ipp.Data
{
    public interface IEntity
    {
    }

    public abstract class IntuitEntity : IEntity
    {
        public string Id { get; set; }
        public string SyncToken { get; set; }
        public bool sparse { get; set; }
        public bool sparseSpecified { get; set; }
    }

    public class ReferenceType
    {
        public string name { get; set; }
        public string type { get; set; }
        public string Value { get; set; }
    }

    public class PhysicalAddress
    {
        public string Line1 { get; set; }
        public string Line2 { get; set; }
        public string Line3 { get; set; }
        public string Line4 { get; set; }
        public string City { get; set; }
        public string Country { get; set; }
        public string CountrySubDivisionCode { get; set; }
        public string PostalCode { get; set; }
        public string Note { get; set; }
    }

    public class TelephoneNumber { public string FreeFormNumber { get; set; } }
    public class EmailAddress { public string Address { get; set; } }
    public class WebSiteAddress { public string URI { get; set; } }
    public class MemoRef { public string Value { get; set; } }

    public class CustomField
    {
        public string DefinitionId { get; set; }
        public string Name { get; set; }
        public object AnyIntuitObject { get; set; }
    }

    public class TxnTaxDetail { public ReferenceType TxnTaxCodeRef { get; set; } }

    public abstract class NameBase : IntuitEntity
    {
        public string Title { get; set; }
        public string GivenName { get; set; }
        public string MiddleName { get; set; }
        public string FamilyName { get; set; }
        public string Suffix { get; set; }
        public string FullyQualifiedName { get; set; }
        public string CompanyName { get; set; }
        public string DisplayName { get; set; }
        public string PrintOnCheckName { get; set; }
        public bool Active { get; set; }
        public bool ActiveSpecified { get; set; }
        public TelephoneNumber PrimaryPhone { get; set; }
        public TelephoneNumber AlternatePhone { get; set; }
        public TelephoneNumber Mobile { get; set; }
        public TelephoneNumber Fax { get; set; }
        public EmailAddress PrimaryEmailAddr { get; set; }
        public WebSiteAddress WebAddr { get; set; }
        public ReferenceType DefaultTaxCodeRef { get; set; }
        public string Notes { get; set; }
    }

    public class Customer : NameBase
    {
        public bool Taxable { get; set; }
        public bool TaxableSpecified { get; set; }
        public PhysicalAddress BillAddr { get; set; }
        public PhysicalAddress ShipAddr { get; set; }
        public bool Job { get; set; }
        public bool JobSpecified { get; set; }
        public ReferenceType ParentRef { get; set; }
        public ReferenceType SalesTermRef { get; set; }
        public ReferenceType PaymentMethodRef { get; set; }
        public ReferenceType CurrencyRef { get; set; }
        public string PreferredDeliveryMethod { get; set; }
        public string ResaleNum { get; set; }
    }

    public class Vendor : NameBase
    {
        public PhysicalAddress BillAddr { get; set; }
        public string TaxIdentifier { get; set; }
        public ReferenceType TermRef { get; set; }
        public string AcctNum { get; set; }
        public bool Vendor1099 { get; set; }
        public bool Vendor1099Specified { get; set; }
        public ReferenceType CurrencyRef { get; set; }
    }

    public class Employee : NameBase
    {
    }

    /// <summary>The name lists that are looked up by Name.</summary>
    public abstract class NamedEntity : IntuitEntity
    {
        /// <summary>
        /// In the SDK there is no NamedEntity base; Account, Item, TaxCode and the other name lists
        /// each derive from IntuitEntity and declare their own Name and Active.
        /// </summary>
        public string Name { get; set; }
        public bool Active { get; set; }
        public bool ActiveSpecified { get; set; }
    }

    public class Department : NamedEntity { }
    public class Class : NamedEntity { }
    public class Term : NamedEntity { }
    public class ShipMethod : NamedEntity { }
    public class PaymentMethod : NamedEntity { }
    public class PriceLevel : NamedEntity { }

    public class TaxRateDetail { public ReferenceType TaxRateRef { get; set; } }
    public class TaxRateList { public TaxRateDetail[] TaxRateDetail { get; set; } }

    public class TaxCode : NamedEntity
    {
        public TaxRateList SalesTaxRateList { get; set; }
    }

    public class TaxRate : NamedEntity
    {
        public decimal RateValue { get; set; }
        public bool RateValueSpecified { get; set; }
    }

    /// <summary>
    /// The spaced names here come from EnumMember so that StringEnumConverter writes them to the
    /// JSON store; the SDK marks them with XmlEnum instead and also lists more account types, such
    /// as Other Current Liability and Long Term Liability.
    /// </summary>
    public enum AccountTypeEnum
    {
        Bank,
        [EnumMember(Value = "Other Current Asset")] OtherCurrentAsset,
        [EnumMember(Value = "Fixed Asset")] FixedAsset,
        [EnumMember(Value = "Accounts Receivable")] AccountsReceivable,
        [EnumMember(Value = "Accounts Payable")] AccountsPayable,
        [EnumMember(Value = "Credit Card")] CreditCard,
        Income,
        Expense,
        [EnumMember(Value = "Cost of Goods Sold")] CostofGoodsSold,
        Equity,
    }

    public class Account : NamedEntity
    {
        public AccountTypeEnum AccountType { get; set; }
        public bool AccountTypeSpecified { get; set; }
        public string AccountSubType { get; set; }
    }

    public enum ItemTypeEnum { Inventory, NonInventory, Service, Category, Group }

    public class Item : NamedEntity
    {
        public string Sku { get; set; }
        public string Description { get; set; }
        public ReferenceType ParentRef { get; set; }
        public ItemTypeEnum Type { get; set; }
        public bool TypeSpecified { get; set; }
        public bool Taxable { get; set; }
        public bool TaxableSpecified { get; set; }
        public decimal UnitPrice { get; set; }
        public bool UnitPriceSpecified { get; set; }
        public string PurchaseDesc { get; set; }
        public decimal PurchaseCost { get; set; }
        public bool PurchaseCostSpecified { get; set; }
        public decimal QtyOnHand { get; set; }
        public bool QtyOnHandSpecified { get; set; }
        public decimal QtyOnPurchaseOrder { get; set; }
        public bool QtyOnPurchaseOrderSpecified { get; set; }
        public decimal QtyOnSalesOrder { get; set; }
        public bool QtyOnSalesOrderSpecified { get; set; }
    }

    /// <summary>
    /// The SDK's enum has further kinds, such as DiscountLineDetail, SubTotalLineDetail and
    /// GroupLineDetail; only these three exist here, so no other kind of line can be built.
    /// </summary>
    public enum LineDetailTypeEnum { SalesItemLineDetail, ItemBasedExpenseLineDetail, AccountBasedExpenseLineDetail }

    public class Line
    {
        public string Id { get; set; }
        public string Description { get; set; }
        public decimal Amount { get; set; }
        public bool AmountSpecified { get; set; }
        public LineDetailTypeEnum DetailType { get; set; }
        public bool DetailTypeSpecified { get; set; }
        /// <summary>The line detail (SalesItemLineDetail, ItemBasedExpenseLineDetail, ...).</summary>
        public object AnyIntuitObject { get; set; }
    }

    public enum ItemChoiceType { MarkupInfo, PriceLevelRef, RatePercent, UnitPrice }

    public abstract class ItemLineDetail
    {
        public ReferenceType ItemRef { get; set; }
        public ReferenceType ClassRef { get; set; }
        public decimal Qty { get; set; }
        public bool QtySpecified { get; set; }
        public ReferenceType TaxCodeRef { get; set; }
        /// <summary>The price, named by ItemElementName.</summary>
        public object AnyIntuitObject { get; set; }
        public ItemChoiceType ItemElementName { get; set; }
    }

    public class SalesItemLineDetail : ItemLineDetail
    {
        public DateTime ServiceDate { get; set; }
        public bool ServiceDateSpecified { get; set; }
    }

    public enum BillableStatusEnum { Billable, NotBillable, HasBeenBilled }

    public class ItemBasedExpenseLineDetail : ItemLineDetail
    {
        public ReferenceType CustomerRef { get; set; }
        public BillableStatusEnum BillableStatus { get; set; }
        public bool BillableStatusSpecified { get; set; }
    }

    public class AccountBasedExpenseLineDetail
    {
        public ReferenceType CustomerRef { get; set; }
        public ReferenceType ClassRef { get; set; }
        public ReferenceType AccountRef { get; set; }
        public BillableStatusEnum BillableStatus { get; set; }
        public bool BillableStatusSpecified { get; set; }
        public ReferenceType TaxCodeRef { get; set; }
    }

    public abstract class Transaction : IntuitEntity
    {
        public string DocNumber { get; set; }
        public DateTime TxnDate { get; set; }
        public bool TxnDateSpecified { get; set; }
        public ReferenceType DepartmentRef { get; set; }
        public decimal ExchangeRate { get; set; }
        public bool ExchangeRateSpecified { get; set; }
        public string PrivateNote { get; set; }
        public string TxnStatus { get; set; }
        public Line[] Line { get; set; }
        public TxnTaxDetail TxnTaxDetail { get; set; }
        public CustomField[] CustomField { get; set; }
    }

    public enum PrintStatusEnum { NotSet, NeedToPrint, PrintComplete }
    public enum EmailStatusEnum { NotSet, NeedToSend, EmailSent }

    public abstract class SalesTransaction : Transaction
    {
        public bool AutoDocNumber { get; set; }
        public bool AutoDocNumberSpecified { get; set; }
        public ReferenceType CustomerRef { get; set; }
        public MemoRef CustomerMemo { get; set; }
        public PhysicalAddress BillAddr { get; set; }
        public PhysicalAddress ShipAddr { get; set; }
        public ReferenceType ClassRef { get; set; }
        public ReferenceType SalesTermRef { get; set; }
        public DateTime DueDate { get; set; }
        public bool DueDateSpecified { get; set; }
        public ReferenceType ShipMethodRef { get; set; }
        public DateTime ShipDate { get; set; }
        public bool ShipDateSpecified { get; set; }
        public string TrackingNum { get; set; }
        public PrintStatusEnum PrintStatus { get; set; }
        public bool PrintStatusSpecified { get; set; }
        public EmailStatusEnum EmailStatus { get; set; }
        public bool EmailStatusSpecified { get; set; }
        public EmailAddress BillEmail { get; set; }
        public bool ApplyTaxAfterDiscount { get; set; }
        public bool ApplyTaxAfterDiscountSpecified { get; set; }
        public string PONumber { get; set; }
        public string FOB { get; set; }
        public ReferenceType PaymentMethodRef { get; set; }
        public string PaymentRefNum { get; set; }
        public ReferenceType DepositToAccountRef { get; set; }
    }

    public class Invoice : SalesTransaction
    {
        public decimal Deposit { get; set; }
        public bool DepositSpecified { get; set; }
        public bool AllowIPNPayment { get; set; }
        public bool AllowIPNPaymentSpecified { get; set; }
    }

    public class Estimate : SalesTransaction
    {
        public DateTime ExpirationDate { get; set; }
        public bool ExpirationDateSpecified { get; set; }
        public string AcceptedBy { get; set; }
        public DateTime AcceptedDate { get; set; }
        public bool AcceptedDateSpecified { get; set; }
    }

    public class SalesReceipt : SalesTransaction
    {
    }

    public enum GlobalTaxCalculationEnum { TaxExcluded, TaxInclusive, NotApplicable }

    public abstract class PurchaseByVendor : Transaction
    {
        public ReferenceType VendorRef { get; set; }
        public ReferenceType APAccountRef { get; set; }
        public GlobalTaxCalculationEnum GlobalTaxCalculation { get; set; }
        public bool GlobalTaxCalculationSpecified { get; set; }
    }

    public class Bill : PurchaseByVendor
    {
        public ReferenceType SalesTermRef { get; set; }
        public DateTime DueDate { get; set; }
        public bool DueDateSpecified { get; set; }
    }

    public enum PurchaseOrderStatusEnum { Open, Closed }

    public class PurchaseOrder : PurchaseByVendor
    {
        public ReferenceType ClassRef { get; set; }
        public ReferenceType SalesTermRef { get; set; }
        public PhysicalAddress VendorAddr { get; set; }
        public PhysicalAddress ShipAddr { get; set; }
        public ReferenceType ShipMethodRef { get; set; }
        public PurchaseOrderStatusEnum POStatus { get; set; }
        public bool POStatusSpecified { get; set; }
        public ReferenceType TaxCodeRef { get; set; }
    }

    public class BillPayment : Transaction
    {
        public ReferenceType VendorRef { get; set; }
        public ReferenceType APAccountRef { get; set; }
        public decimal TotalAmt { get; set; }
        public bool TotalAmtSpecified { get; set; }
    }

    public enum TimeActivityTypeEnum { Employee, Other, Vendor }
    public enum ItemChoiceType5 { EmployeeRef, OtherNameRef, VendorRef }

    public class TimeActivity : IntuitEntity
    {
        public DateTime TxnDate { get; set; }
        public bool TxnDateSpecified { get; set; }
        public TimeActivityTypeEnum NameOf { get; set; }
        public bool NameOfSpecified { get; set; }
        /// <summary>The employee, vendor or other name, named by ItemElementName.</summary>
        public object AnyIntuitObject { get; set; }
        public ItemChoiceType5 ItemElementName { get; set; }
        public ReferenceType CustomerRef { get; set; }
        public ReferenceType DepartmentRef { get; set; }
        public ReferenceType ItemRef { get; set; }
        public ReferenceType ClassRef { get; set; }
        public BillableStatusEnum BillableStatus { get; set; }
        public bool BillableStatusSpecified { get; set; }
        public bool Taxable { get; set; }
        public bool TaxableSpecified { get; set; }
        public decimal HourlyRate { get; set; }
        public bool HourlyRateSpecified { get; set; }
        public int Hours { get; set; }
        public bool HoursSpecified { get; set; }
        public int Minutes { get; set; }
        public bool MinutesSpecified { get; set; }
        public int BreakHours { get; set; }
        public bool BreakHoursSpecified { get; set; }
        public int BreakMinutes { get; set; }
        public bool BreakMinutesSpecified { get; set; }
        public DateTime StartTime { get; set; }
        public bool StartTimeSpecified { get; set; }
        public DateTime EndTime { get; set; }
        public bool EndTimeSpecified { get; set; }
        public string Description { get; set; }
    }
}
