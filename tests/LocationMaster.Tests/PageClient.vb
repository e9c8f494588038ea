Imports System.Net

''' <summary>
''' Drives the Location Master page over HTTP as a browser does: it keeps the last page it got and posts
''' that page's form back, with its view state, event validation and field values, for a button or link.
''' </summary>
Public Class PageClient
    Public Shared ReadOnly Url As String = If(Environment.GetEnvironmentVariable("LOCATIONMASTER_URL"), "http://127.0.0.1:8080/HK/LocationMaster.aspx")
    Private Shared ReadOnly Http As New HttpClient()

    Public Property Html As String

    Public Function Open() As String
        Html = Http.GetStringAsync(Url).Result
        Return Html
    End Function

    ''' <summary>Posts the form for eventTarget, with the fields given as name, value pairs changed.</summary>
    Public Function Post(eventTarget As String, ParamArray fields As String()) As String
        Dim form As Dictionary(Of String, String) = Me.Fields()
        form("__EVENTTARGET") = eventTarget
        form("__EVENTARGUMENT") = ""
        For i As Integer = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        Dim response As HttpResponseMessage = Http.PostAsync(Url, New FormUrlEncodedContent(form)).Result
        Html = response.Content.ReadAsStringAsync().Result
        Assert.True(response.IsSuccessStatusCode, Html)
        Return Html
    End Function

    ''' <summary>Clicks an image button of the grid's first row, such as "editButton", with the fields given changed.</summary>
    Public Function ClickRow(button As String, ParamArray fields As String()) As String
        Return Post("", fields.Concat({"grdLocations$ctl02$" & button & ".x", "1", "grdLocations$ctl02$" & button & ".y", "1"}).ToArray())
    End Function

    Public Function Save(name As String, shortName As String, building As String, floor As String, status As String) As String
        Return Post("btnSave", "txtLocNameSave", name, "txtLocShortSave", shortName, "hidBuildingCode", building, "hidFloorCode", floor, "cmbActive", status)
    End Function

    ''' <summary>The values the page's form would post: its inputs and the selected option of each list.</summary>
    Public Function Fields() As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim name As String = Attribute(input.Value, "name")
            Dim type As String = Attribute(input.Value, "type")
            If name IsNot Nothing AndAlso type <> "button" AndAlso type <> "image" Then form(name) = If(Attribute(input.Value, "value"), "")
        Next
        For Each list As Match In Regex.Matches(Html, "<select\b[^>]*?name=""([^""]*)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim selected As Match = Regex.Match(list.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            If Not selected.Success Then selected = Regex.Match(list.Groups(2).Value, "<option\b[^>]*value=""([^""]*)""")
            form(list.Groups(1).Value) = WebUtility.HtmlDecode(selected.Groups(1).Value)
        Next
        Return form
    End Function

    ''' <summary>The texts of the grid's labels with that ID, one a row, such as "lblLocationName".</summary>
    Public Function Cells(label As String) As List(Of String)
        Return Regex.Matches(Html, "_" & label & "_\d+"">([^<]*)<").Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToList()
    End Function

    Private Shared Function Attribute(tag As String, name As String) As String
        Dim found As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function
End Class
