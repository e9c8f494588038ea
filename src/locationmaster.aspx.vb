#Region "Imports"
Imports System.Web.UI
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.Text
Imports System.Web.Services
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Reflection
Imports System.Web
Imports System.Web.HttpServerUtility

#End Region

Partial Class HK_LocationMaster
    Inherits System.Web.UI.Page
#Region "Variables"
    Dim _fltr As String
    Dim _hkBLL As HouseKeepingBLL
#End Region

#Region "Methods"

#Region "Methods"
    ''' <summary>
    ''' Registers a client script block for the current response. addScriptTag only decides whether
    ''' the code is wrapped in a jQuery ready handler; the final True argument is what makes
    ''' ScriptManager add the script tags. ScriptManager emits only one block per type and key. The
    ''' key therefore joins a timestamp, which changes once a second, with a Rnd value, so that the
    ''' several blocks registered in one request get separate keys.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)

        If addScriptTag Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If

        Dim UniqueId As String = (Date.Now.ToString("yyyyMMddHHmmss"))
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, (UniqueId & Rnd(1500)), Script, True)
    End Sub
#End Region

#Region "SaveUpdateData"
    ''' <summary>
    ''' Handles only Mode "N" (a new location); for any other mode the method returns without doing
    ''' anything. The business layer replies with a status string whose last character is the
    ''' outcome: "S" for success or "E" for error. On "E" the message shown is the status minus its
    ''' last two characters, so a trimmed status of length 12 ending in "E" shows its first 10
    ''' characters.
    ''' </summary>
    Private Sub SaveEditLocation(ByVal Mode As Char, Optional ByVal LocCode As Integer = 0)

        Dim HKMasterBLL As New HouseKeepingBLL()
        Dim HKMasterDto As New HK_LocationMasterDto()


        If (Mode = "N") Then
            Try
                With HKMasterDto
                    ' Each text value is trimmed, has its single quotes doubled and is uppercased
                    ' before it reaches the business layer. For example, o'brien hall becomes
                    ' O''BRIEN HALL. The status from cmbActive is only trimmed.
                    .LocDesc = txtLocNameSave.Value.Trim().Replace("'", "''").ToUpper()
                    .LocShortName = txtLocShortSave.Value.Trim().Replace("'", "''").ToUpper()
                    .LocStatus = cmbActive.Value.Trim()
                    .BuildingCode = hidBuildingCode.Value.Trim().Replace("'", "''").ToUpper()
                    .FloorCode = hidFloorCode.Value.Trim().Replace("'", "''").ToUpper()
                End With

                Dim _SaveStatus As String = HKMasterBLL.SaveEditLocation(HKMasterDto, Mode)


                If _SaveStatus.Trim.EndsWith("S") Then
                    RunScript("ShowError('Info','Data Saved Successfully ')")
                End If
                Dim lastChar As String = ""


                ' An empty status makes Substring receive -1 and throw, and the Catch below then
                ' reports the generic save failure.
                lastChar = _SaveStatus.Trim.Substring(_SaveStatus.Trim.Length - 1)

                If lastChar.Trim = "S" Then

                    ' On success the client is switched back from entry mode to search mode: the
                    ' add button and search boxes are shown again, and the save button and entry
                    ' boxes are hidden.
                    RunScript("  $('#btnAddLocation').show();$('#btnSave').hide();$('#txtLocationName').show();$('#txtLocNameSave').hide();$('#txtLocationShortName').show();$('#txtLocShortSave').hide()")
                    txtLocationName.Value = ""
                    txtLocNameSave.Value = ""
                    txtLocationShortName.Value = ""
                    txtLocShortSave.Value = ""
                    txtBuilding.Value = ""
                    txtFloor.Value = ""
                    ' The search boxes were cleared just above, so fltrreturn contributes only the
                    ' status condition from cmbActive to the reload.
                    FillGrid(fltrreturn())
                    RunScript("  $('[id*=btnSave]').attr('disabled', false);")
                    RunScript("ShowError('Info','Data Saved Successfully ')")

                ElseIf lastChar.Trim = "E" Then
                    ' On error the page stays in entry mode with the save button re-enabled, so
                    ' the user can correct the values and retry.
                    RunScript("  $('[id*=btnSave]').attr('disabled', false);")
                    RunScript("  $('#btnAddLocation').hide();$('#btnSave').show();$('#txtLocationName').hide();$('#txtLocNameSave').show();$('#txtLocationShortName').hide();$('#txtLocShortSave').show()")

                    RunScript("ShowError('Error','" & _SaveStatus.Trim.Substring(0, _SaveStatus.Trim.Length - 2) & "')")

                End If


            Catch ex As Exception
                ' Logs the failure with the method name and request URL, then re-enables saving
                ' and returns focus to the name box.
                Dim ObjFun As New GenFunction
                ObjFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
                RunScript("  $('[id*=btnSave]').attr('disabled', false);")
                RunScript("ShowError('Error','Failed to Save Location.');")
                RunScript("$('#txtLocationName').focus();")

            Finally
                HKMasterBLL = Nothing
                HKMasterDto = Nothing
            End Try
        End If


    End Sub

#End Region


#Region "FillGrid"
    ''' <summary>
    ''' Loads locations matching _FltrCondition into grdLocations and shows or hides the
    ''' #displayGrid container on the client to match. The condition string is passed as the second
    ''' argument of RetriveHKLocation, and its clauses begin with "AND", as built by fltrreturn.
    ''' </summary>
    Private Sub FillGrid(Optional ByVal _FltrCondition As String = "")
        Dim HKlocationBLL As New HouseKeepingBLL()
        Dim dt As New DataTable()
        Try
            dt = HKlocationBLL.RetriveHKLocation("", _FltrCondition)
            If dt.Rows.Count() = 0 Then
                ' An empty result leaves DataSource as Nothing, and btnSearch_ServerClick tests
                ' exactly this to decide whether to warn that no location was found.
                grdLocations.DataSource = Nothing
                grdLocations.DataBind()
                RunScript("$('#displayGrid').hide();")
            Else

                grdLocations.DataSource = dt
                grdLocations.DataBind()
                RunScript("$('#displayGrid').show();")

            End If
        Catch ex As Exception
            dt.Dispose()
            Dim ObjFun As New GenFunction
            ObjFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to Load Locations.');")


        Finally
            dt.Dispose()
            HKlocationBLL = Nothing
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Builds the grid filter as a chain of SQL conditions, each starting with "AND", using the
    ''' aliases L, B and F, which must match the query behind RetriveHKLocation. Each non-blank
    ''' search box adds a contains match on its uppercased value with quotes doubled. For example, a
    ''' name box holding o'k adds AND L.HLC_LOCATION LIKE '%O''K%'. The status condition is always
    ''' added, so the result is never empty.
    ''' </summary>
    Protected Function fltrreturn() As String

        If txtLocationName.Value.Trim.Length > 0 Then
            _fltr = _fltr & "AND L.HLC_LOCATION LIKE '%" & txtLocationName.Value.Trim.ToUpper.Replace("'", "''") & "%'  "
        End If
        If txtLocationShortName.Value.Trim.Length > 0 Then
            _fltr = _fltr & "AND L.HLC_SHORTNAME LIKE '%" & txtLocationShortName.Value.Trim.ToUpper.Replace("'", "''") & "%'  "
        End If
        If txtBuilding.Value.Trim.Length > 0 Then
            _fltr = _fltr & "AND B.BUILD_NAME LIKE '%" & txtBuilding.Value.Trim.ToUpper.Replace("'", "''") & "%'  "

        End If
        If txtFloor.Value.Trim.Length > 0 Then
            _fltr = _fltr & "AND F.FLOOR_DESC LIKE '%" & txtFloor.Value.Trim.ToUpper.Replace("'", "''") & "%'  "

        End If
        ' The status value is not uppercased, so it must match HLC_STATUS exactly as cmbActive
        ' supplies it.
        _fltr = _fltr & "AND L.HLC_STATUS = '" & cmbActive.Value.Replace("'", "''") & "'  "

        Return _fltr
    End Function
#End Region
#Region "Ajax Functions"

    ''' <summary>
    ''' Returns the HTML-encoded text with every case-insensitive occurrence of the encoded filter
    ''' wrapped in a red span. Regex.Escape makes the filter match literally. "$" is doubled because
    ''' it marks a substitution in the replacement string. The replacement inserts the filter as
    ''' typed, not the matched text. So "Main Hall" with filter "hall" gives Main &lt;span
    ''' style='color:red'&gt;hall&lt;/span&gt;.
    ''' </summary>
    Private Shared Function HighlightMatch(ByVal text As String, ByVal filter As String) As String
        Dim encodedText As String = HttpUtility.HtmlEncode(text)
        Dim encodedFilter As String = HttpUtility.HtmlEncode(filter)
        If encodedFilter.Length = 0 Then Return encodedText
        Return Regex.Replace(encodedText, Regex.Escape(encodedFilter), "<span style='color:red'>" & encodedFilter.Replace("$", "$$") & "</span>", RegexOptions.IgnoreCase)
    End Function

    ''' <summary>
    ''' Prepares a value for a javascript: link inside an href attribute. The browser URL-decodes
    ''' such links before running them, so "%" becomes "%25" to survive as a literal. Attribute
    ''' encoding keeps quotes and ampersands from ending the attribute.
    ''' </summary>
    Private Shared Function ScriptArgument(ByVal value As String) As String
        Return HttpUtility.HtmlAttributeEncode(value.Replace("%", "%25"))
    End Function

    ''' <summary>
    ''' Page method behind the autocomplete boxes. paramData must contain "Type" and "sFilter", and
    ''' "Conmplete" (spelled this way) for the Shortname case; a missing key throws into the Catch.
    ''' It returns an HTML list whose links call InsertShortName, InsertBuilding or InsertFloor with
    ''' the chosen name and its code. A Type matching no case returns an empty string.
    ''' </summary>
    <WebMethod()> _
    Public Shared Function LoadAjax(ByVal paramData As Dictionary(Of String, String)) As String
        Dim ht As HouseKeepingBLL = New HouseKeepingBLL()
        Dim dt As DataTable = New DataTable
        Dim dt1 As DataTable = New DataTable
        Dim html As StringBuilder = New StringBuilder()
        Dim strJson As String
        Dim strFilter As String = ""

        Try
            Select Case (paramData("Type"))
                Case "Shortname"

                    ' Doubled quotes are first collapsed, then all quotes are doubled. This way
                    ' raw input (O'K) and already-escaped input (O''K) both reach the query as
                    ' O''K.
                    dt = ht.RetriveHKLocation(paramData("sFilter").Replace("''", "'").Replace("'", "''"), "")
                    ' The string value is turned into a Boolean by Visual Basic's implicit
                    ' conversion. Text such as "true" or "false" works, while text that cannot be
                    ' converted throws into the Catch.
                    If paramData("Conmplete") Then
                        dt1 = dt
                    Else
                        ' CopyToDataTable throws when given no rows, so an empty match falls back
                        ' to Clone, which gives a table with the same columns but no rows.
                        Dim activeRows As DataRow() = dt.Select("STATUS = 'Active'", "STATUS", System.Data.DataViewRowState.CurrentRows)
                        If activeRows.Length > 0 Then
                            dt1 = activeRows.CopyToDataTable
                        Else
                            dt1 = dt.Clone()
                        End If
                    End If
                    If dt1.Rows.Count() > 0 Then
                        html.AppendLine("<Ul>")

                    End If
                    For Each dr As DataRow In dt1.Rows
                        ' The name is unescaped, then backslash-escaped for a JavaScript string
                        ' literal. The backslash is escaped first so that the backslashes added
                        ' for ".", "(", ")" and "'" are not doubled again. The code value is
                        ' written as it comes from the row. The visible text is the highlighted
                        ' name.
                        html.AppendLine("<li><a href=""javascript:InsertShortName('" & ScriptArgument(dr("HLC_SHORTNAME").ToString().Replace("''", "'").Replace("\", "\\").Replace(".", "\.").Replace("(", "\(").Replace(")", "\)").Replace("'", "\'")) & "','" & dr("HL_CODE") & "');"">" & HighlightMatch(dr("HLC_SHORTNAME").ToString(), paramData("sFilter")) & "</a></li>")
                    Next
                    If dt1.Rows.Count() > 0 Then
                        html.AppendLine("</Ul>")
                    Else
                        html.AppendLine("<Ul>")
                        html.AppendLine("<li><a><span style='color:red'>No Data Found</span></a><li>")
                        html.AppendLine("</Ul>")

                    End If

                Case "Building"
                    strFilter = ""
                    ' A blank filter passes an empty condition to GetBuilding, so every building
                    ' is listed. Otherwise the match is a contains match on the uppercased text.
                    If paramData("sFilter").Trim.Length > 0 Then
                        strFilter = " BUILDINGMSTR.BUILD_NAME LIKE '%" & paramData("sFilter").Trim.Replace("''", "'").Replace("'", "''").ToUpper & "%' "
                    End If
                    dt = ht.GetBuilding(strFilter)
                    If dt.Rows.Count() > 0 Then
                        html.AppendLine("<Ul>")
                    End If
                    For Each dr As DataRow In dt.Rows
                        html.AppendLine("<li><a href=""javascript:InsertBuilding('" & ScriptArgument(dr("BUILD_NAME").ToString().Replace("''", "'").Replace("\", "\\").Replace(".", "\.").Replace("(", "\(").Replace(")", "\)").Replace("'", "\'")) & "','" & dr("BUILD_CODE") & "');"">" & HighlightMatch(dr("BUILD_NAME").ToString(), paramData("sFilter")) & "</a></li>")
                    Next
                    If dt.Rows.Count() > 0 Then
                        html.AppendLine("</Ul>")
                    Else
                        html.AppendLine("<Ul>")
                        html.AppendLine("<li><a><span style='color:red'>No Data Found</span></a><li>")
                        html.AppendLine("</Ul>")

                    End If
                Case "Floor"
                    strFilter = ""
                    If paramData("sFilter").Trim.Length > 0 Then
                        ' Same handling as the building case, against FLOORMSTR.FLOOR_DESC through
                        ' GetFloor.
                        strFilter = " FLOORMSTR.FLOOR_DESC LIKE '%" & paramData("sFilter").Replace("''", "'").Replace("'", "''").Trim().ToUpper() & "%' "
                    End If
                    dt = ht.GetFloor(strFilter)

                    If dt.Rows.Count() > 0 Then
                        html.AppendLine("<Ul>")
                    End If
                    For Each dr As DataRow In dt.Rows
                        html.AppendLine("<li><a href=""javascript:InsertFloor('" & ScriptArgument(dr("FLOOR_DESC").ToString().Replace("''", "'").Replace("\", "\\").Replace(".", "\.").Replace("(", "\(").Replace(")", "\)").Replace("'", "\'")) & "','" & dr("FLOOR_CODE") & "');"">" & HighlightMatch(dr("FLOOR_DESC").ToString(), paramData("sFilter")) & "</a></li>")
                    Next
                    If dt.Rows.Count() > 0 Then
                        html.AppendLine("</Ul>")
                    Else
                        html.AppendLine("<Ul>")
                        html.AppendLine("<li><a><span style='color:red'>No Data Found</span></a><li>")
                        html.AppendLine("</Ul>")

                    End If
            End Select
            strJson = html.ToString()



        Catch ex As Exception
            Dim ObjFun As New GenFunction
            ObjFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' On failure the caller receives the exception message as the result, in place of list
            ' HTML.
            strJson = ex.Message

        End Try

        Return strJson
    End Function
#End Region
    ''' <summary>
    ''' Saves a new location only when the name, short name and both hidden building and floor codes
    ''' are filled in. Otherwise it warns about the first missing item in that order and clicks
    ''' btnAddLocation on the client to reopen entry mode. Building and floor are checked through
    ''' their hidden codes, so text typed in those boxes without a code still counts as missing.
    ''' </summary>
    Protected Sub btnSave_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.ServerClick
        If txtLocNameSave.Value.Trim().Length > 0 And txtLocShortSave.Value.Trim().Length > 0 And hidBuildingCode.Value.Trim().Length > 0 And hidFloorCode.Value.Trim().Length > 0 Then
            SaveEditLocation("N", 0)
        ElseIf txtLocNameSave.Value.Trim().Length = 0 Then
            RunScript("ShowError('Warning','Please Enter Location Name');")
            RunScript(" $('#btnAddLocation').click();")
            txtLocNameSave.Focus()
        ElseIf txtLocShortSave.Value.Trim().Length = 0 Then
            RunScript("ShowError('Warning','Please Enter Short Name');")
            RunScript(" $('#btnAddLocation').click();")
            txtLocShortSave.Focus()
        ElseIf hidBuildingCode.Value.Trim().Length = 0 Then
            RunScript("ShowError('Warning','Please Enter Building Name');")
            RunScript(" $('#btnAddLocation').click();")
            txtBuilding.Focus()
        ElseIf hidFloorCode.Value.Trim().Length = 0 Then
            RunScript("ShowError('Warning','Please Enter Floor Name');")
            RunScript(" $('#btnAddLocation').click();")
            txtFloor.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only the first request fills the grid and clears the hidden codes. Postbacks keep the grid
    ''' from view state until an event handler rebinds it.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Page.IsPostBack = False Then
            FillGrid(fltrreturn)
            hidBuildingCode.Value = ""
            hidFloorCode.Value = ""

        End If

    End Sub

    ''' <summary>
    ''' The grid is bound by hand, so a page change must leave edit mode, set the new index and
    ''' rebind for the new page to show.
    ''' </summary>
    Protected Sub grdLocations_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles grdLocations.PageIndexChanging
        grdLocations.EditIndex = -1
        grdLocations.PageIndex = e.NewPageIndex
        FillGrid(fltrreturn)
    End Sub

    ''' <summary>
    ''' The first FillGrid only checks whether the current filter returns rows. Setting EditIndex
    ''' and binding again renders the chosen row with its edit template, so its controls can be
    ''' found. Row indexes are relative to the current page, so e.NewEditIndex addresses the row
    ''' directly. The building and floor lists are filled with every entry and preselected from the
    ''' row's hidden codes.
    ''' </summary>
    Protected Sub grdLocations_RowEditing(sender As Object, e As GridViewEditEventArgs) Handles grdLocations.RowEditing
        FillGrid(fltrreturn)
        If grdLocations.Rows.Count > 0 Then
            Dim dt As DataTable = New DataTable()
            Dim locationBll As HouseKeepingBLL = New HouseKeepingBLL()
            grdLocations.EditIndex = e.NewEditIndex
            FillGrid(fltrreturn)
            Dim rowIndex As Integer = e.NewEditIndex
            Dim row As GridViewRow = grdLocations.Rows(rowIndex)
            Dim cmbEditStatus As DropDownList = CType(grdLocations.Rows(row.RowIndex).FindControl("cmbEditStatus"), DropDownList)
            Dim hidstatus As HiddenField = CType(grdLocations.Rows(row.RowIndex).FindControl("hidstatus"), HiddenField)
            ' The status list starts at the row's stored status, which is kept in hidstatus.
            cmbEditStatus.SelectedValue = hidstatus.Value

            Dim cmbEditBuilding As DropDownList = CType(grdLocations.Rows(row.RowIndex).FindControl("cmbBuilding"), DropDownList)
            Dim cmbEditFloor As DropDownList = CType(grdLocations.Rows(row.RowIndex).FindControl("cmbFloor"), DropDownList)


            Dim hidBuildCodeE As HiddenField = CType(grdLocations.Rows(row.RowIndex).FindControl("hidBuildCodeE"), HiddenField)
            Dim hidFloorCodeE As HiddenField = CType(grdLocations.Rows(row.RowIndex).FindControl("hidFloorCodeE"), HiddenField)


            dt = locationBll.GetBuilding("")
            With cmbEditBuilding
                .DataSource = dt
                .DataTextField = "BUILD_NAME"
                .DataValueField = "BUILD_CODE"
                .DataBind()
                .SelectedValue = hidBuildCodeE.Value
            End With

            dt = locationBll.GetFloor("")
            With cmbEditFloor
                .DataSource = dt
                .DataTextField = "FLOOR_DESC"
                .DataValueField = "FLOOR_CODE"
                .DataBind()
                .SelectedValue = hidFloorCodeE.Value
            End With

        Else
            ' With no rows to edit, the name search box is cleared and edit mode is cancelled
            ' before the error is shown.
            txtLocationName.Value = ""
            grdLocations.EditIndex = -1
            RunScript("ShowError('Error','No Data Found For Editing Based On Particular Condition ');")

        End If
    End Sub

    ''' <summary>
    ''' Reads the edit controls from the row being updated, requires a name and a short name, and
    ''' sends the values to SaveEditLocation in mode "E". Here success is a trailing "y", not the
    ''' "S" used for new locations. A status ending in anything other than "y" or "E" leaves the row
    ''' in edit mode without a message.
    ''' </summary>
    Protected Sub grdLocations_RowUpdating(sender As Object, e As GridViewUpdateEventArgs) Handles grdLocations.RowUpdating

        Dim rowIndex As Integer = e.RowIndex
        Dim hidLocCode As HiddenField = CType(grdLocations.Rows(rowIndex).FindControl("hidLocCode"), HiddenField)
        Dim txtEditLocName As TextBox = CType(grdLocations.Rows(rowIndex).FindControl("txtEditLocName"), TextBox)
        Dim txtEditLocShName As TextBox = CType(grdLocations.Rows(rowIndex).FindControl("txtEditLocShName"), TextBox)
        Dim cmbEditStatus As DropDownList = CType(grdLocations.Rows(rowIndex).FindControl("cmbEditStatus"), DropDownList)
        Dim cmbEditBuilding As DropDownList = CType(grdLocations.Rows(rowIndex).FindControl("cmbBuilding"), DropDownList)
        Dim cmbEditFloor As DropDownList = CType(grdLocations.Rows(rowIndex).FindControl("cmbFloor"), DropDownList)
        Dim dtLocationMstDTO As New HK_LocationMasterDto()
        Dim dtLocationMstBll As New HouseKeepingBLL()
        Try
            If txtEditLocName.Text.Trim.Length <= 0 Then
                RunScript("ShowError('Error','Must Enter location Name ');")
                ' Exit Sub inside the Try still runs the Finally block.
                Exit Sub
            End If
            If txtEditLocShName.Text.Trim.Length <= 0 Then
                RunScript("ShowError('Error','Must Enter Short  Name ');")
                Exit Sub
            End If
            With dtLocationMstDTO
                ' The trimmed hidden text is converted implicitly to the DTO's LocCode.
                .LocCode = hidLocCode.Value.Trim()
                .LocDesc = txtEditLocName.Text().Trim().Replace("'", "''").ToUpper()
                .LocShortName = txtEditLocShName.Text.Trim.Replace("'", "''").ToUpper()
                .LocStatus = cmbEditStatus.SelectedValue
                .BuildingCode = cmbEditBuilding.SelectedValue.Trim
                .FloorCode = cmbEditFloor.SelectedValue.Trim
            End With
            Dim _UpdateStatus As String
            'Update the values


            _UpdateStatus = dtLocationMstBll.SaveEditLocation(dtLocationMstDTO, "E")
            Dim lastChar As String = ""


            lastChar = _UpdateStatus.Trim.Substring(_UpdateStatus.Trim.Length - 1)

            If lastChar = "y" Then
                grdLocations.EditIndex = -1
                FillGrid(fltrreturn)
                RunScript("ShowError('Info','Data Updated');")

            ElseIf lastChar = "E" Then
                ' As on insert, the last two characters are dropped so that only the message text
                ' is shown.
                RunScript("ShowError('Error','" & _UpdateStatus.Trim.Substring(0, _UpdateStatus.Trim.Length - 2) & "')")
            End If
        Catch ex As Exception
            Dim ObjFun As New GenFunction
            ObjFun.AddToLogFile("Method : " & Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to Edit Location.');")
        Finally
            dtLocationMstBll = Nothing
            dtLocationMstDTO = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Leaves edit mode and rebinds so the row shows its read-only template again.
    ''' </summary>
    Protected Sub grdLocations_RowCancelingEdit(sender As Object, e As GridViewCancelEditEventArgs) Handles grdLocations.RowCancelingEdit
        grdLocations.EditIndex = -1
        FillGrid(fltrreturn)
    End Sub

    ''' <summary>
    ''' Runs the search with the current boxes and status. Any open edit is dropped first so the
    ''' rebind shows read-only rows.
    ''' </summary>
    Protected Sub btnSearch_ServerClick(sender As Object, e As EventArgs) Handles btnSearch.ServerClick
        grdLocations.EditIndex = -1

        FillGrid(fltrreturn)

        If grdLocations.DataSource Is Nothing Then
            RunScript("ShowError('Warning','No Location Found');")
        End If


    End Sub

    ''' <summary>
    ''' Empties the grid and the four search boxes. cmbActive and the hidden codes keep their
    ''' values.
    ''' </summary>
    Protected Sub btnCancel_ServerClick(sender As Object, e As EventArgs) Handles btnCancel.ServerClick
        grdLocations.DataSource = Nothing
        grdLocations.DataBind()

        txtLocationName.Value = ""
        txtLocationShortName.Value = ""
        txtBuilding.Value = ""
        txtFloor.Value = ""

        txtLocationName.Focus()
    End Sub


End Class
