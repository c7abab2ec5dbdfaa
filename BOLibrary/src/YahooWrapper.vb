Imports System.Collections
Imports System.Data
Imports System.Xml.Serialization

''' <summary>
''' Sorted by key with the default comparer. After a call, keys "1".."n" hold "lat, lon" strings
''' beside the "TrafficRSS" base address. Because the keys are strings, "10" sorts before "2".
''' </summary>
<Serializable()> _
Public Class YahooWrapper
    Inherits SortedList

    Sub New()
        Add("TrafficRSS", My.Settings.TrafficRSS)
    End Sub


    Function PopulateMap(ByVal zipCode As String, ByVal miles As Integer, ByVal severity As Integer) As DataTable

        ' Example: zip "12345", 5 miles and severity 2 give base +
        ' "?csz=12345&mag=5&minsev=2". zipCode is appended exactly as given.
        Dim cityURL As String = Me.Item("TrafficRSS") + "?csz="
        Dim milesURL As String = "&mag="
        Dim severityURL As String = "&minsev="

        Dim rssTrafficURL As String = cityURL + zipCode + milesURL + miles.ToString + severityURL + severity.ToString
        Dim urlListItem As String


        Dim dt As New DataTable
        Dim linkRowDT As New DataTable
        Dim linksRow As DataRow
        Dim mapRow As DataRow
        Dim ds As New DataSet
        Dim counter As Integer = 0

        Try
            ' A failure in the first read triggers one identical second read. If that read
            ' fails too, the exception leaves the method.
            ds.ReadXml(rssTrafficURL)
            'Populate the early table with the proper yahoo information

            linkRowDT = ds.Tables(2)

        Catch ex As Exception
            ds.ReadXml(rssTrafficURL)
            'Populate the early table with the proper yahoo information

            linkRowDT = ds.Tables(2)
        End Try

        ' Columns are added with no type, so they are String columns.
        dt.Columns.Add("latitude")
        dt.Columns.Add("longitude")
        dt.Columns.Add("title")
        dt.Columns.Add("description")
        dt.Columns.Add("severity")
        dt.Columns.Add("category")

        ' Coordinates of an earlier call are dropped, so keys "1".."n" match this call's rows.
        Dim trafficRSS As Object = Me.Item("TrafficRSS")
        Me.Clear()
        Me.Add("TrafficRSS", trafficRSS)

        'loop through the rows of the datatable that analyzes and splits the weird <link>
        For Each linksRow In linkRowDT.Rows
            ' Tables(2) must hold the title, description, severity, category and link columns,
            ' because they are read by name and a missing one throws.
            mapRow = dt.NewRow
            mapRow.Item("title") = linksRow.Item("title")
            mapRow.Item("description") = linksRow.Item("description")
            mapRow.Item("severity") = linksRow.Item("severity")
            mapRow.Item("category") = linksRow.Item("category")

            'Get the link row and split. Yahoo does a weird thing andppends all the meta data in a 'link' tag
            Dim urlList As String() = linksRow.Item("link").ToString.Split("&")
            ' Counts from 1 on each call.
            counter = counter + 1

            'Loop through the urllist in the link tag and set that datarows values
            For Each urlListItem In urlList

                ' IndexOf matches "mlt=" anywhere in the part. lat(1) is the text between the
                ' first and second '='.
                If urlListItem.IndexOf("mlt=") > -1 Then
                    Dim lat As String() = urlListItem.Split("=")
                    mapRow.Item("latitude") = lat(1)
                End If

                If urlListItem.IndexOf("mln=") > -1 Then
                    Dim lon As String() = urlListItem.Split("=")
                    mapRow.Item("longitude") = lon(1)
                End If
            Next
            ' When the link has no coordinates, the entry becomes ", " because DBNull.ToString
            ' is empty.
            Try
                'Add the coordinates to the list
                Me.Add(counter.ToString, mapRow.Item("latitude").ToString + ", " + mapRow.Item("longitude").ToString)
            Catch ex As Exception


            End Try

            ' The row is added even when latitude or longitude was never found.
            dt.Rows.Add(mapRow)
        Next

        Return dt
    End Function


End Class
