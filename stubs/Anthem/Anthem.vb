' Stand-in for the Anthem AJAX library: Manager.Register and the Method attribute. A registered page
' gets the script function Anthem_InvokePageMethod(name, args, callback), which posts the method name
' and its arguments back to the same page; the page's public <Anthem.Method> method of that name is
' called with each argument converted to its parameter's type, and the answer is JSON {value, error}.
Option Strict On

Imports System.Globalization
Imports System.Reflection
Imports System.Web.Script.Serialization
Imports System.Web.UI

''' <summary>Marks a public method of a page that the browser may call.</summary>
<AttributeUsage(AttributeTargets.Method)> _
Public Class Method
    Inherits Attribute
End Class

Public Class Manager

    Private Const Script As String = _
        "function Anthem_InvokePageMethod(name, args, callback) {" & vbLf & _
        "  var body = 'Anthem_CallBack=true&Anthem_Method=' + encodeURIComponent(name);" & vbLf & _
        "  for (var i = 0; i < args.length; i++) body += '&Anthem_Arg' + i + '=' + encodeURIComponent(args[i]);" & vbLf & _
        "  var request = new XMLHttpRequest();" & vbLf & _
        "  request.open('POST', window.location.href, true);" & vbLf & _
        "  request.setRequestHeader('Content-Type', 'application/x-www-form-urlencoded');" & vbLf & _
        "  request.onreadystatechange = function () {" & vbLf & _
        "    if (request.readyState != 4) return;" & vbLf & _
        "    var result = request.status == 200 ? JSON.parse(request.responseText) : { value: null, error: 'HTTP ' + request.status };" & vbLf & _
        "    if (callback) callback(result);" & vbLf & _
        "  };" & vbLf & _
        "  request.send(body);" & vbLf & _
        "}"

    ''' <summary>
    ''' Gives the control's page the callback script; when the request is a callback to the page
    ''' itself, calls the method and answers with its result alone.
    ''' </summary>
    Public Shared Sub Register(ByVal control As Control)
        Dim page As Page = If(TypeOf control Is Page, DirectCast(control, Page), control.Page)
        If page.Request.Form("Anthem_CallBack") Is Nothing Then
            page.ClientScript.RegisterClientScriptBlock(GetType(Manager), "Anthem", Script, True)
        ElseIf control Is page Then
            Dim answer As New Dictionary(Of String, Object)
            answer("value") = Nothing
            answer("error") = Nothing
            Try
                answer("value") = ToRows(Invoke(page))
            Catch ex As TargetInvocationException
                answer("error") = ex.InnerException.Message
            Catch ex As Exception
                answer("error") = ex.Message
            End Try
            page.Response.Clear()
            page.Response.ContentType = "application/json"
            page.Response.Write(New JavaScriptSerializer().Serialize(answer))
            page.Response.End()
        End If
    End Sub

    Private Shared Function Invoke(ByVal page As Page) As Object
        Dim name As String = page.Request.Form("Anthem_Method")
        Dim target As MethodInfo = page.GetType().GetMethod(name)
        If target Is Nothing OrElse Not target.IsDefined(GetType(Method), True) Then
            Throw New MissingMethodException(page.GetType().BaseType.Name, name)
        End If
        Dim parameters As ParameterInfo() = target.GetParameters()
        Dim args(parameters.Length - 1) As Object
        For i As Integer = 0 To parameters.Length - 1
            args(i) = Convert.ChangeType(page.Request.Form("Anthem_Arg" & i), parameters(i).ParameterType, CultureInfo.InvariantCulture)
        Next
        Return target.Invoke(page, args)
    End Function

    ''' <summary>A DataTable goes as a list of row objects keyed by column name.</summary>
    Private Shared Function ToRows(ByVal value As Object) As Object
        Dim table As DataTable = TryCast(value, DataTable)
        If table Is Nothing Then Return value
        Dim rows As New List(Of Dictionary(Of String, Object))
        For Each row As DataRow In table.Rows
            Dim item As New Dictionary(Of String, Object)
            For Each column As DataColumn In table.Columns
                item(column.ColumnName) = If(row.IsNull(column), Nothing, row(column))
            Next
            rows.Add(item)
        Next
        Return rows
    End Function

End Class
