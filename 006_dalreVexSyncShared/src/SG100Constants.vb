''' <summary>
''' Holds enums that map each field name to a fixed integer position for three record layouts: A/R
''' invoices, S/O invoices and sales orders. Each layout begins with the same nine system entries, 0
''' to 8, and record fields follow from 9. Within each enum the header fields come before the line
''' fields, so one flat row carries both levels. The same name can sit at different positions, such
''' as InvoiceDate at 15 in ARInvoiceColumns but 14 in SOInvoiceColumns, so a position must always
''' be read from the enum that matches the layout in use.
''' </summary>
Public Class SG100Constants
#Region "Enums"

	''' <summary>
	''' Values run without gaps from 0 to 41, which is 42 positions: header fields occupy 9 to 30
	''' and line fields 31 to 41.
	''' </summary>
	Enum ARInvoiceColumns
		'SystemColumns
		SystemSubmissionKey = 0
		SystemFilter = 1
		SystemSuccess = 2
		SystemIndex = 3
		SystemReplaceCount = 4
		SystemGroupName = 5
		SystemEmailTo = 6
		SystemEmailSubject = 7
		SystemEmailMessage = 8

        'Columns
		BatchNo = 9
		InvoiceNo = 10
		InvoiceType = 11
		ARDivisionNo = 12
		CustomerNo = 13
		CustomerPONo = 14
		InvoiceDate = 15
		Comment = 16
		TaxSchedule = 17
		TermsCode = 18
        ''' <summary>
        ''' This layout names the shipping field ShipMethod, whereas the other two enums use
        ''' ShipVia.
        ''' </summary>
        ShipMethod = 19
		SalespersonDivisionNo = 20
		SalespersonNo = 21
		PrintInvoice = 22
		FaxNo = 23
        BatchFax = 24
        EmailAddress = 25
		JobNo = 26
		FreightAmt = 27
		CommissionRate = 28
		CommissionAmt = 29
		RetentionAmt = 30

		''' <summary>
		''' Line-level fields start here; Price and Cost stand where the other two enums have
		''' UnitPrice and UnitCost.
		''' </summary>
		ItemCode = 31
		ItemCodeDesc = 32
		UnitOfMeasure = 33
		SubjectToExemption = 34
		Commissionable = 35
		CommentText = 36
		Quantity = 37
		Price = 38
        ExtensionAmt = 39
		Cost = 40
		TaxClass = 41
	End Enum

	''' <summary>
	''' Values run without gaps from 0 to 82: header fields occupy 9 to 62 and line fields 63 to 82.
	''' </summary>
	Enum SOInvoiceColumns
		'SystemColumns
		SystemSubmissionKey = 0
		SystemFilter = 1
		SystemSuccess = 2
		SystemIndex = 3
		SystemReplaceCount = 4
		SystemGroupName = 5
		SystemEmailTo = 6
		SystemEmailSubject = 7
		SystemEmailMessage = 8

		'Columns
		BatchNo = 9
		InvoiceNo = 10
		InvoiceType = 11
        ARDivisionNo = 12
		CustomerNo = 13
		''' <summary>
		''' InvoiceDate and CustomerPONo appear in the opposite order from ARInvoiceColumns, 14 and
		''' 15 here against 15 and 14 there.
		''' </summary>
		InvoiceDate = 14
        CustomerPONo = 15
		ShipDate = 16
		WarehouseCode = 17
		TaxSchedule = 18
		ShipToCode = 19
		TermsCode = 20
        ShipVia = 21
		FOB = 22
		ConfirmTo = 23
        EmailAddress = 24
        BatchEmail = 25
        FaxNo = 26
		BatchFax = 27
		Comment = 28
		SalespersonDivisionNo = 29
		SalespersonNo = 30
        PrintInvoice = 31
		BillToName = 32
        BillToAddress1 = 33
        BillToAddress2 = 34
		BillToAddress3 = 35
        BillToZipCode = 36
		BillToCity = 37
        BillToState = 38
        BillToCountryCode = 39
        ShipToName = 40
        ShipToAddress1 = 41
        ShipToAddress2 = 42
        ShipToAddress3 = 43
        ShipToZipCode = 44
        ShipToCity = 45
        ShipToState = 46
        ShipToCountryCode = 47
        ResidentialAddress = 48
        DiscountRate = 49
		DiscountAmt = 50
		RetentionAmt = 51
        ShipZone = 52
        Weight = 53
		FreightAmt = 54
		PaymentType = 55
		OtherPaymentTypeRefNo = 56
		CheckNoForDeposit = 57
		DepositAmt = 58
		CommissionRate = 59
		CommissionAmt = 60
		JobNo = 61
        RMANo = 62

		''' <summary>
		''' Line fields start at 63, one position later than in SalesOrder, and the line comment is
		''' named LineCommentText rather than CommentText.
		''' </summary>
		ItemCode = 63
		QuantityOrdered = 64
		QuantityShipped = 65
        QuantityBackOrdered = 66
		UnitPrice = 67
		ExtensionAmt = 68
		LineCommentText = 69
		ItemCodeDesc = 70
		LineWarehouseCode = 71
        UnitOfMeasure = 72
        PriceLevel = 73
		TaxClass = 74
		Discount = 75
		LineDiscountPercent = 76
		DropShip = 77
        Commissionable = 78
        SubjectToExemption = 79
		UnitCost = 80
        WarrantyCode = 81
        ExpirationDate = 82
    End Enum

	''' <summary>
	''' Values run without gaps from 0 to 81; the first record field is SalesOrderNo rather than
	''' BatchNo, and SO_SalesOrderDetail fields occupy 62 to 81.
	''' </summary>
	Enum SalesOrder
		'SystemColumns
		SystemSubmissionKey = 0
		SystemFilter = 1
		SystemSuccess = 2
		SystemIndex = 3
		SystemReplaceCount = 4
		SystemGroupName = 5
		SystemEmailTo = 6
		SystemEmailSubject = 7
		SystemEmailMessage = 8

		'SO_SalesOrder
		SalesOrderNo = 9
        OrderDate = 10
        OrderType = 11
        ARDivisionNo = 12
        CustomerNo = 13
        CustomerPONo = 14
        ShipExpireDate = 15
        WarehouseCode = 16
        TaxSchedule = 17
        TaxExemptNo = 18
		TermsCode = 19
        ShipVia = 20
		FOB = 21
		ConfirmTo = 22
        EmailAddress = 23
        BatchEmail = 24
		FaxNo = 25
		BatchFax = 26
        Comment = 27
        SalespersonDivisionNo = 28
		SalespersonNo = 29
        PrintSalesOrders = 30
        PrintPickingSheets = 31

        BillToName = 32
		BillToAddress1 = 33
        BillToAddress2 = 34
        BillToAddress3 = 35
        BillToZipCode = 36
		BillToCity = 37
		BillToState = 38
        BillToCountryCode = 39
        ShipToCode = 40
        ShipToName = 41
		ShipToAddress1 = 42
        ShipToAddress2 = 43
        ShipToAddress3 = 44
        ShipToZipCode = 45
		ShipToCity = 46
		ShipToState = 47
		ShipToCountryCode = 48
		ResidentialAddress = 49
		DiscountRate = 50
		DiscountAmt = 51
		ShipZone = 52
        Weight = 53
        FreightAmt = 54
		PaymentType = 55
		OtherPaymentTypeRefNo = 56
		CheckNoForDeposit = 57
		DepositAmt = 58
		CommissionRate = 59
		''' <summary>
		''' RMANo and JobNo here sit at 60 and 61, the reverse of SOInvoiceColumns, where JobNo is
		''' 61 and RMANo is 62.
		''' </summary>
		RMANo = 60
		JobNo = 61

		'SO_SalesOrderDetail
		ItemCode = 62
        ItemCodeDesc = 63
        QuantityOrdered = 64
        QuantityShipped = 65
        QuantityBackOrdered = 66
		UnitPrice = 67
		ExtensionAmt = 68
        ''' <summary>
        ''' UnitCost sits at 69 here but at 80 in SOInvoiceColumns, so line positions cannot be
        ''' shared between the two layouts.
        ''' </summary>
        UnitCost = 69
        CommentText = 70
		LineWarehouseCode = 71
        UnitOfMeasure = 72
        PriceLevel = 73
        TaxClass = 74
        Discount = 75
        LineDiscountPercent = 76
        DropShip = 77
        Commissionable = 78
        SubjectToExemption = 79
        WarrantyCode = 80
        PromiseDate = 81

    End Enum
#End Region

End Class
