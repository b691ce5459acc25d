Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Public Class QBO

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New
        End Sub

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.Shared.QBO", GetType(QBO).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property AcceptedBy() As String
            Get
                Return ResourceManager.GetString("AcceptedBy", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property AcceptedDate() As String
            Get
                Return ResourceManager.GetString("AcceptedDate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property AcctNum() As String
            Get
                Return ResourceManager.GetString("AcctNum", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Active() As String
            Get
                Return ResourceManager.GetString("Active", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property AllowIPNPayment() As String
            Get
                Return ResourceManager.GetString("AllowIPNPayment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property AlternatePhone() As String
            Get
                Return ResourceManager.GetString("AlternatePhone", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property APAccount() As String
            Get
                Return ResourceManager.GetString("APAccount", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ApplyTaxAfterDiscount() As String
            Get
                Return ResourceManager.GetString("ApplyTaxAfterDiscount", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Bill1() As String
            Get
                Return ResourceManager.GetString("Bill1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Bill2() As String
            Get
                Return ResourceManager.GetString("Bill2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Bill3() As String
            Get
                Return ResourceManager.GetString("Bill3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property BillableStatus() As String
            Get
                Return ResourceManager.GetString("BillableStatus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property BillCity() As String
            Get
                Return ResourceManager.GetString("BillCity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property BillCountry() As String
            Get
                Return ResourceManager.GetString("BillCountry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property BillNote() As String
            Get
                Return ResourceManager.GetString("BillNote", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property BillState() As String
            Get
                Return ResourceManager.GetString("BillState", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property BillZip() As String
            Get
                Return ResourceManager.GetString("BillZip", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property BreakHours() As String
            Get
                Return ResourceManager.GetString("BreakHours", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property BreakMinutes() As String
            Get
                Return ResourceManager.GetString("BreakMinutes", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CheckBankAccountRef() As String
            Get
                Return ResourceManager.GetString("CheckBankAccountRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CheckIsToBePrinted() As String
            Get
                Return ResourceManager.GetString("CheckIsToBePrinted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ClassRef() As String
            Get
                Return ResourceManager.GetString("ClassRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CompanyName() As String
            Get
                Return ResourceManager.GetString("CompanyName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CreditCardAccountRef() As String
            Get
                Return ResourceManager.GetString("CreditCardAccountRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CurrencyRef() As String
            Get
                Return ResourceManager.GetString("CurrencyRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Custom1() As String
            Get
                Return ResourceManager.GetString("Custom1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Custom2() As String
            Get
                Return ResourceManager.GetString("Custom2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Custom3() As String
            Get
                Return ResourceManager.GetString("Custom3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CustomerMemo() As String
            Get
                Return ResourceManager.GetString("CustomerMemo", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CustomerRef() As String
            Get
                Return ResourceManager.GetString("CustomerRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CustomerRefTimeActivity() As String
            Get
                Return ResourceManager.GetString("CustomerRefTimeActivity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DefaultTaxCodeRef() As String
            Get
                Return ResourceManager.GetString("DefaultTaxCodeRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DepartmentRef() As String
            Get
                Return ResourceManager.GetString("DepartmentRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Deposit() As String
            Get
                Return ResourceManager.GetString("Deposit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DepositToAccountRef() As String
            Get
                Return ResourceManager.GetString("DepositToAccountRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Description() As String
            Get
                Return ResourceManager.GetString("Description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DisplayName() As String
            Get
                Return ResourceManager.GetString("DisplayName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DocumentNumber() As String
            Get
                Return ResourceManager.GetString("DocumentNumber", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DueDate() As String
            Get
                Return ResourceManager.GetString("DueDate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Email() As String
            Get
                Return ResourceManager.GetString("Email", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property EmailStatus() As String
            Get
                Return ResourceManager.GetString("EmailStatus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property EmployeeRef() As String
            Get
                Return ResourceManager.GetString("EmployeeRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property EndTime() As String
            Get
                Return ResourceManager.GetString("EndTime", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property EstimateDate() As String
            Get
                Return ResourceManager.GetString("EstimateDate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExchangeRate() As String
            Get
                Return ResourceManager.GetString("ExchangeRate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExistingCustomerRef() As String
            Get
                Return ResourceManager.GetString("ExistingCustomerRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExistingVendorRef() As String
            Get
                Return ResourceManager.GetString("ExistingVendorRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExpenseAccountRef() As String
            Get
                Return ResourceManager.GetString("ExpenseAccountRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExpenseAmount() As String
            Get
                Return ResourceManager.GetString("ExpenseAmount", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExpenseBillableStatus() As String
            Get
                Return ResourceManager.GetString("ExpenseBillableStatus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExpenseClassRef() As String
            Get
                Return ResourceManager.GetString("ExpenseClassRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExpenseCustomerRef() As String
            Get
                Return ResourceManager.GetString("ExpenseCustomerRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExpenseDescription() As String
            Get
                Return ResourceManager.GetString("ExpenseDescription", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExpenseTaxCodeRef() As String
            Get
                Return ResourceManager.GetString("ExpenseTaxCodeRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExpirationDate() As String
            Get
                Return ResourceManager.GetString("ExpirationDate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FamilyName() As String
            Get
                Return ResourceManager.GetString("FamilyName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Fax() As String
            Get
                Return ResourceManager.GetString("Fax", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FOB() As String
            Get
                Return ResourceManager.GetString("FOB", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property GivenName() As String
            Get
                Return ResourceManager.GetString("GivenName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property GlobalTaxCalculation() As String
            Get
                Return ResourceManager.GetString("GlobalTaxCalculation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HourlyRate() As String
            Get
                Return ResourceManager.GetString("HourlyRate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Hours() As String
            Get
                Return ResourceManager.GetString("Hours", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ItemAmount() As String
            Get
                Return ResourceManager.GetString("ItemAmount", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ItemBillableStatus() As String
            Get
                Return ResourceManager.GetString("ItemBillableStatus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ItemClassRef() As String
            Get
                Return ResourceManager.GetString("ItemClassRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ItemCustomerRef() As String
            Get
                Return ResourceManager.GetString("ItemCustomerRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ItemDescription() As String
            Get
                Return ResourceManager.GetString("ItemDescription", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ItemQty() As String
            Get
                Return ResourceManager.GetString("ItemQty", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ItemRef() As String
            Get
                Return ResourceManager.GetString("ItemRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ItemRefTimeActivity() As String
            Get
                Return ResourceManager.GetString("ItemRefTimeActivity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ItemTaxCodeRef() As String
            Get
                Return ResourceManager.GetString("ItemTaxCodeRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ItemUnitPrice() As String
            Get
                Return ResourceManager.GetString("ItemUnitPrice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LineAmount() As String
            Get
                Return ResourceManager.GetString("LineAmount", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LineBillable() As String
            Get
                Return ResourceManager.GetString("LineBillable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LineClassRef() As String
            Get
                Return ResourceManager.GetString("LineClassRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LineDescription() As String
            Get
                Return ResourceManager.GetString("LineDescription", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LineItemRef() As String
            Get
                Return ResourceManager.GetString("LineItemRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LineQty() As String
            Get
                Return ResourceManager.GetString("LineQty", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LineServiceDate() As String
            Get
                Return ResourceManager.GetString("LineServiceDate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LineTaxCodeRef() As String
            Get
                Return ResourceManager.GetString("LineTaxCodeRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LineUnitPrice() As String
            Get
                Return ResourceManager.GetString("LineUnitPrice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property MiddleName() As String
            Get
                Return ResourceManager.GetString("MiddleName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Minutes() As String
            Get
                Return ResourceManager.GetString("Minutes", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property MobilePhone() As String
            Get
                Return ResourceManager.GetString("MobilePhone", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Notes() As String
            Get
                Return ResourceManager.GetString("Notes", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ParentCustomerRef() As String
            Get
                Return ResourceManager.GetString("ParentCustomerRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PaymentMemo() As String
            Get
                Return ResourceManager.GetString("PaymentMemo", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PaymentMethodRef() As String
            Get
                Return ResourceManager.GetString("PaymentMethodRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PaymentRefNum() As String
            Get
                Return ResourceManager.GetString("PaymentRefNum", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PONumber() As String
            Get
                Return ResourceManager.GetString("PONumber", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property POStatus() As String
            Get
                Return ResourceManager.GetString("POStatus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PreferredDeliveryMethod() As String
            Get
                Return ResourceManager.GetString("PreferredDeliveryMethod", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PrimaryPhone() As String
            Get
                Return ResourceManager.GetString("PrimaryPhone", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PrintOnCheckName() As String
            Get
                Return ResourceManager.GetString("PrintOnCheckName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PrintStatus() As String
            Get
                Return ResourceManager.GetString("PrintStatus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PrivateNote() As String
            Get
                Return ResourceManager.GetString("PrivateNote", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ResaleNum() As String
            Get
                Return ResourceManager.GetString("ResaleNum", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Ship1() As String
            Get
                Return ResourceManager.GetString("Ship1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Ship2() As String
            Get
                Return ResourceManager.GetString("Ship2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Ship3() As String
            Get
                Return ResourceManager.GetString("Ship3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ShipCity() As String
            Get
                Return ResourceManager.GetString("ShipCity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ShipCountry() As String
            Get
                Return ResourceManager.GetString("ShipCountry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ShipDate() As String
            Get
                Return ResourceManager.GetString("ShipDate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ShipMethodRef() As String
            Get
                Return ResourceManager.GetString("ShipMethodRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ShipNote() As String
            Get
                Return ResourceManager.GetString("ShipNote", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ShipState() As String
            Get
                Return ResourceManager.GetString("ShipState", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ShipZip() As String
            Get
                Return ResourceManager.GetString("ShipZip", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StartTime() As String
            Get
                Return ResourceManager.GetString("StartTime", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Status() As String
            Get
                Return ResourceManager.GetString("Status", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Suffix() As String
            Get
                Return ResourceManager.GetString("Suffix", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Taxable() As String
            Get
                Return ResourceManager.GetString("Taxable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TaxIdentifier() As String
            Get
                Return ResourceManager.GetString("TaxIdentifier", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TermsRef() As String
            Get
                Return ResourceManager.GetString("TermsRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TrackingNum() As String
            Get
                Return ResourceManager.GetString("TrackingNum", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TxnDateBill() As String
            Get
                Return ResourceManager.GetString("TxnDateBill", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TxnDateInvoice() As String
            Get
                Return ResourceManager.GetString("TxnDateInvoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TxnDatePO() As String
            Get
                Return ResourceManager.GetString("TxnDatePO", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TxnDateTimeActivity() As String
            Get
                Return ResourceManager.GetString("TxnDateTimeActivity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TxnTaxCodeRef() As String
            Get
                Return ResourceManager.GetString("TxnTaxCodeRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Vendor1() As String
            Get
                Return ResourceManager.GetString("Vendor1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Vendor1099() As String
            Get
                Return ResourceManager.GetString("Vendor1099", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Vendor2() As String
            Get
                Return ResourceManager.GetString("Vendor2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Vendor3() As String
            Get
                Return ResourceManager.GetString("Vendor3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property VendorCity() As String
            Get
                Return ResourceManager.GetString("VendorCity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property VendorCountry() As String
            Get
                Return ResourceManager.GetString("VendorCountry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property VendorNote() As String
            Get
                Return ResourceManager.GetString("VendorNote", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property VendorRef() As String
            Get
                Return ResourceManager.GetString("VendorRef", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property VendorRefTimeActivity() As String
            Get
                Return ResourceManager.GetString("VendorRefTimeActivity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property VendorState() As String
            Get
                Return ResourceManager.GetString("VendorState", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property VendorZip() As String
            Get
                Return ResourceManager.GetString("VendorZip", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WebAddr() As String
            Get
                Return ResourceManager.GetString("WebAddr", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
