''' <summary>Each business object stores a new record through NewRow, its typed properties and Save.</summary>
Public Class BusinessObjectTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so TestDatabase.Start runs before every test in
    ''' this class.
    ''' </summary>
    Public Sub New()
        TestDatabase.Start()
    End Sub

    ''' <summary>
    ''' This is a fixed timestamp, so the created-date columns get a known value instead of the
    ''' clock's.
    ''' </summary>
    Private Shared ReadOnly Created As New DateTime(2026, 1, 2, 3, 4, 5)

    <Fact()> _
    Public Sub CustomersStoresANewRecord()
        Dim bo As New Customers()
        bo.NewRow()
        bo.cust_Company = "Acme" : bo.cust_Prefix = "Ms" : bo.cust_FirstName = "Ann" : bo.cust_MiddleName = "B"
        ' cust_Suffix and cust_Address2 get empty strings. Save reports FailedValidation for any
        ' required field whose text is empty, so the Success assertion depends on neither field
        ' being in Customers' RequiredFields.
        bo.cust_LastName = "Archer" : bo.cust_Suffix = "" : bo.cust_Address1 = "1 Main St" : bo.cust_Address2 = ""
        bo.cust_City = "Dallas" : bo.cust_State = "TX" : bo.cust_Postal = "75001" : bo.cust_Country = "USA"
        bo.cust_Email = "ann@example.com" : bo.cust_PhoneDay = "555-0100" : bo.cust_PhoneDayType = 1
        bo.cust_PhoneNight = "555-0101" : bo.cust_PhoneNightType = 2 : bo.cust_Created = Created : bo.cust_Version = 1

        Assert.Equal(MicroFour.StrataFrame.Business.SaveUndoResult.Success, bo.Save())
        ' WriteRow ends the INSERT with SELECT last_insert_rowid() and stores the result in the
        ' first key field, so a positive cust_pk shows the key came back from SQLite.
        Assert.True(bo.cust_pk > 0)
        ' TestDatabase.Query joins the selected columns of a row with "|". Night type 2 and
        ' version 1 confirm that the integer fields were stored as written.
        Assert.Equal("Acme|Ann|Archer|75001|ann@example.com|2|1", _
            TestDatabase.Query("SELECT cust_Company, cust_FirstName, cust_LastName, cust_Postal, cust_Email, cust_PhoneNightType, cust_Version FROM Customers WHERE cust_pk = @key", bo.cust_pk))
    End Sub

    <Fact()> _
    Public Sub CustomerNotesStoresANewRecord()
        Dim bo As New CustomerNotes()
        bo.NewRow()
        ' No customer with key 7 is created here, so this insert must succeed without a matching
        ' customer row.
        bo.cn_cust_pk = 7 : bo.cn_Subject = "Call back" : bo.cn_Note = "Wants a quote." : bo.cn_Created = Created : bo.cn_Version = 1

        Assert.Equal(MicroFour.StrataFrame.Business.SaveUndoResult.Success, bo.Save())
        Assert.Equal("7|Call back|Wants a quote.", TestDatabase.Query("SELECT cn_cust_pk, cn_Subject, cn_Note FROM CustomerNotes WHERE cn_pk = @key", bo.cn_pk))
    End Sub

    <Fact()> _
    Public Sub CustomerCreditCardsStoresANewRecord()
        Dim bo As New CustomerCreditCards()
        bo.NewRow()
        bo.cc_cust_pk = 7 : bo.cc_NameOnCard = "Ann Archer" : bo.cc_CardNumber = "4111111111111111"
        bo.cc_Expiration = New DateTime(2028, 5, 31) : bo.cc_VerificationCode = "123" : bo.cc_Created = Created : bo.cc_Version = 1

        Assert.Equal(MicroFour.StrataFrame.Business.SaveUndoResult.Success, bo.Save())
        Assert.Equal("Ann Archer|4111111111111111|123", TestDatabase.Query("SELECT cc_NameOnCard, cc_CardNumber, cc_VerificationCode FROM CustomerCreditCards WHERE cc_pk = @key", bo.cc_pk))
    End Sub

    <Fact()> _
    Public Sub OrdersStoresANewRecord()
        Dim bo As New Orders()
        bo.NewRow()
        bo.or_cust_pk = 7 : bo.or_ponumber = "PO-1001" : bo.or_Created = Created : bo.or_Version = 1

        Assert.Equal(MicroFour.StrataFrame.Business.SaveUndoResult.Success, bo.Save())
        Assert.Equal("7|PO-1001", TestDatabase.Query("SELECT or_cust_pk, or_ponumber FROM Orders WHERE or_pk = @key", bo.or_pk))
    End Sub

    <Fact()> _
    Public Sub OrderItemsStoresANewRecord()
        Dim bo As New OrderItems()
        bo.NewRow()
        ' The quantity of 2.5 checks that a fractional value survives the round trip and reads
        ' back as "2.5".
        bo.orit_or_pk = 3 : bo.orit_prod_pk = 4 : bo.orit_Quantity = 2.5 : bo.orit_Created = Created : bo.orit_Version = 1

        Assert.Equal(MicroFour.StrataFrame.Business.SaveUndoResult.Success, bo.Save())
        Assert.Equal("3|4|2.5", TestDatabase.Query("SELECT orit_or_pk, orit_prod_pk, orit_Quantity FROM OrderItems WHERE orit_pk = @key", bo.orit_pk))
    End Sub

    <Fact()> _
    Public Sub ProductsStoresANewRecord()
        Dim bo As New Products()
        bo.NewRow()
        bo.prod_SKU = "SKU-1" : bo.prod_Name = "Widget" : bo.prod_Desc = "A widget" : bo.prod_Price = 9.95D
        ' The image bytes are read back through SQLite's hex() as "010203". The True flag reads
        ' back as 1 because SQLite keeps booleans as integers.
        bo.prod_Image = New Byte() {1, 2, 3} : bo.prod_IsActive = True : bo.prod_Created = Created : bo.prod_Version = 1

        Assert.Equal(MicroFour.StrataFrame.Business.SaveUndoResult.Success, bo.Save())
        Assert.Equal("SKU-1|Widget|9.95|010203|1", TestDatabase.Query("SELECT prod_SKU, prod_Name, prod_Price, hex(prod_Image), prod_IsActive FROM Products WHERE prod_pk = @key", bo.prod_pk))
    End Sub

    <Fact()> _
    Public Sub NetFlixStoresANewRecord()
        Dim bo As New NetFlix()
        bo.NewRow()
        ' nf_favorite is never set here, yet the query expects 0 for it. This table's key is nf_id
        ' rather than a *_pk field.
        bo.nf_title = "Heat" : bo.nf_link = "http://example.com/heat" : bo.nf_item_id = 42

        Assert.Equal(MicroFour.StrataFrame.Business.SaveUndoResult.Success, bo.Save())
        Assert.Equal("Heat|http://example.com/heat|42|0", TestDatabase.Query("SELECT nf_title, nf_link, nf_item_id, nf_favorite FROM NetFlix WHERE nf_id = @key", bo.nf_id))
    End Sub

End Class
