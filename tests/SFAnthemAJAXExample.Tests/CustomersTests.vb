''' <summary>Customers.GetCustomers: the name search.</summary>
Public Class CustomersTests

    Public Sub New()
        TestDatabase.Start()
    End Sub

    ''' <summary>
    ''' Only the two name fields are set, and the result of Save is not checked.
    ''' </summary>
    Private Shared Sub Add(ByVal firstName As String, ByVal lastName As String)
        Dim bo As New Customers()
        bo.NewRow()
        bo.cust_FirstName = firstName
        bo.cust_LastName = lastName
        bo.Save()
    End Sub

    Private Shared Function Names(ByVal search As String) As String
        Dim result As New List(Of String)
        For Each row As DataRow In New Customers().GetCustomers(search).Rows
            result.Add(CStr(row("CustomerName")))
        Next
        Return String.Join("; ", result.ToArray())
    End Function

    <Fact()> _
    Public Sub SearchesLastNamesAndThenFirstNames()
        Add("Jo", "Smithe")
        Add("Bob", "Smithe")
        Add("Joan", "Smithen")
        Add("Jo", "Jones")

        ' The search matches the start of the last name, so Smithen is found and Jones is not.
        ' Rows come back as "Last, First Last", ordered by last name and then first name.
        Assert.Equal("Smithe, Bob Smithe; Smithe, Jo Smithe; Smithen, Joan Smithen", Names("Smithe"))
        ' With "Smithe, Jo", the text after the comma must also start the first name: Jo and Joan
        ' match, Bob does not. A trailing comma with nothing after it gives the same rows as the
        ' last name alone.
        Assert.Equal("Smithe, Jo Smithe; Smithen, Joan Smithen", Names("Smithe, Jo"))
        Assert.Equal("Smithe, Bob Smithe; Smithe, Jo Smithe; Smithen, Joan Smithen", Names("Smithe,"))
    End Sub

    <Fact()> _
    Public Sub ReturnsAtMostTwentyRows()
        For i As Integer = 1 To 21
            Add("First" & i.ToString("00"), "Twenty")
        Next

        ' 21 matching customers are added, yet both the last-name search and the combined search
        ' return 20 rows.
        Assert.Equal(20, New Customers().GetCustomers("Twenty").Rows.Count)
        Assert.Equal(20, New Customers().GetCustomers("Twenty, First").Rows.Count)
    End Sub

End Class
