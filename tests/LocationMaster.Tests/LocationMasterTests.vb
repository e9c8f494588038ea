Imports System.Text
Imports System.Text.Json

''' <summary>Locations that every test may read: 13 active rooms and one inactive annex, under a name of their own.</summary>
Public Class SeededLocations
    ''' <summary>
    ''' Four random letters from A to Z (AscW("A") + 0..25) prefix every seeded name and short name,
    ''' so searches match only this run's rows.
    ''' </summary>
    Public ReadOnly Token As String = String.Concat(Enumerable.Range(0, 4).Select(Function(i) ChrW(AscW("A"c) + Random.Shared.Next(26))))

    ''' <summary>
    ''' xUnit builds this fixture once for the whole test class, so the 14 rows are saved a single
    ''' time.
    ''' </summary>
    Public Sub New()
        Dim page As New PageClient()
        page.Open()
        For i As Integer = 1 To 13
            ' ROOM 12 stands in the west wing, ROOM 13 on the ground floor, the rest in the main block's first floor.
            page.Save($"{Token} ROOM {i:00}", $"{Token}{i:00}", If(i = 12, "B3", "B1"), If(i = 13, "F0", "F1"), "Y")
        Next
        ' The annex is the only inactive row and the only one in B2/F2, so active-only lists never
        ' show it.
        page.Save($"{Token} ANNEX", Token & "AN", "B2", "F2", "N")
    End Sub
End Class

''' <summary>
''' Each test gets a new instance and a fresh GET of the page, while sharing the one seeded fixture.
''' </summary>
Public Class LocationMasterTests
    Implements IClassFixture(Of SeededLocations)

    Private ReadOnly Token As String
    Private ReadOnly Page As New PageClient()

    Public Sub New(seeded As SeededLocations)
        Token = seeded.Token
        Page.Open()
    End Sub

    <Fact>
    Public Sub OpeningThePageListsActiveLocationsTwelveAPage()
        ' There are at least 13 active rows, so seeing 12 shows the grid's page size.
        Assert.Equal(12, Page.Cells("lblLocationName").Count)
        Assert.All(Page.Cells("lblStatus"), Sub(status) Assert.Equal("Active", status))
        Assert.DoesNotContain(Token & " ANNEX", Page.Html)
    End Sub

    <Fact>
    Public Sub SearchNarrowsByEachFieldAndWarnsWhenNothingMatches()
        Page.Post("btnSearch", "txtLocationName", Token & " ROOM 1")
        ' "ROOM 1" matches ROOM 10 to 13 but not ROOM 01 to 09, whose names hold "ROOM 0".
        Assert.Equal({$"{Token} ROOM 10", $"{Token} ROOM 11", $"{Token} ROOM 12", $"{Token} ROOM 13"}, Page.Cells("lblLocationName"))
        ' Post starts from the last page's fields, so earlier filters persist unless cleared, as
        ' the name is here.
        Page.Post("btnSearch", "txtLocationName", "", "txtLocationShortName", Token & "05")
        Assert.Equal({$"{Token} ROOM 05"}, Page.Cells("lblLocationName"))
        ' "west" matches WEST WING (B3), where only ROOM 12 stands.
        Page.Post("btnSearch", "txtLocationName", Token & " ROOM", "txtLocationShortName", "", "txtBuilding", "west")
        Assert.Equal({$"{Token} ROOM 12"}, Page.Cells("lblLocationName"))
        ' The name filter "ROOM" is still set; "ground" matches GROUND FLOOR (F0), which holds
        ' only ROOM 13.
        Page.Post("btnSearch", "txtBuilding", "", "txtFloor", "ground")
        Assert.Equal({$"{Token} ROOM 13"}, Page.Cells("lblLocationName"))
        ' Status N lists only inactive rows, and the annex is the only one.
        Page.Post("btnSearch", "txtLocationName", Token, "txtFloor", "", "cmbActive", "N")
        Assert.Equal({$"{Token} ANNEX"}, Page.Cells("lblLocationName"))

        ' EAST WING is B2, which holds only the inactive annex, so nothing active matches.
        Page.Post("btnSearch", "txtBuilding", "east", "cmbActive", "Y")
        Assert.Empty(Page.Cells("lblLocationName"))
        Assert.Contains("ShowError('Warning','No Location Found');", Page.Html)
    End Sub

    <Fact>
    Public Sub AddLocationSavesItAndRefusesAnEmptyNameAnUnknownBuildingOrAShortNameInUse()
        Page.Save($"{Token} ADDED", Token & "AD", "B3", "F0", "Y")
        Assert.Contains("ShowError('Info','Data Saved Successfully ')", Page.Html)
        Assert.Contains(Token & " ADDED", Page.Cells("lblLocationName"))

        Page.Save("", Token & "XX", "B1", "F1", "Y")
        Assert.Contains("ShowError('Warning','Please Enter Location Name');", Page.Html)
        ' ROOM 01 already holds this short name, and the message matches SaveEditLocation's
        ' refusal text.
        Page.Save($"{Token} AGAIN", Token & "01", "B1", "F1", "Y")
        Assert.Contains("ShowError('Error','Short Name Already Exists')", Page.Html)
        ' No building B9 is seeded, so the save is expected to fail.
        Page.Save($"{Token} NOWHERE", Token & "NW", "B9", "F1", "Y")
        Assert.Contains("ShowError('Error','Failed to Save Location.');", Page.Html)
    End Sub

    <Fact>
    Public Sub EditPutsTheRowIntoEditModeWithItsValues()
        ' Narrowing the grid to the annex makes it the first row, which ClickRow addresses as
        ' ctl02.
        Page.Post("btnSearch", "txtLocationName", Token & " ANNEX", "cmbActive", "N")
        Page.ClickRow("editButton")
        Dim fields As Dictionary(Of String, String) = Page.Fields()
        Assert.Equal(Token & " ANNEX", fields("grdLocations$ctl02$txtEditLocName"))
        Assert.Equal(Token & "AN", fields("grdLocations$ctl02$txtEditLocShName"))
        ' The edit row's lists hold codes, not names.
        Assert.Equal("B2", fields("grdLocations$ctl02$cmbBuilding"))
        Assert.Equal("F2", fields("grdLocations$ctl02$cmbFloor"))
        Assert.Equal("N", fields("grdLocations$ctl02$cmbEditStatus"))
    End Sub

    <Fact>
    Public Sub UpdateSavesTheChangedRowAndRefusesAnEmptyName()
        ' The test saves its own row so that editing it leaves the seeded rows other tests count
        ' unchanged.
        Page.Save($"{Token} TO UPDATE", Token & "UP", "B1", "F1", "Y")
        Page.Post("btnSearch", "txtLocationName", Token & " TO UPDATE")
        Page.ClickRow("editButton")
        Page.ClickRow("BtnUpdate", "grdLocations$ctl02$txtEditLocName", "")
        Assert.Contains("ShowError('Error','Must Enter location Name ');", Page.Html)

        Page.ClickRow("BtnUpdate", "grdLocations$ctl02$txtEditLocName", $"{Token} Updated", "grdLocations$ctl02$cmbBuilding", "B2",
                      "grdLocations$ctl02$cmbEditStatus", "N")
        Assert.Contains("ShowError('Info','Data Updated');", Page.Html)
        ' The row is now inactive, so the search must ask for status N.
        Page.Post("btnSearch", "txtLocationName", Token & " UPDATED", "cmbActive", "N")
        ' B2 now shows as EAST WING; the short name was left unchanged.
        Assert.Equal({"EAST WING"}, Page.Cells("lblBuildingName"))
        Assert.Equal({Token & "UP"}, Page.Cells("lblShortName"))
    End Sub

    <Fact>
    Public Sub CancelLeavesEditModePagingGoesOnAndTheCancelButtonClears()
        Page.ClickRow("editButton")
        Assert.Contains("txtEditLocName", Page.Html)
        Page.ClickRow("BtnCancel")
        Assert.DoesNotContain("txtEditLocName", Page.Html)
        ' Cancelling redraws the normal first page of 12 rows.
        Assert.Equal(12, Page.Cells("lblLocationName").Count)

        ' Post blanks __EVENTARGUMENT first, and the named fields then override it, so this pager
        ' argument is sent.
        Page.Post("grdLocations", "__EVENTARGUMENT", "Page$2")
        ' The first serial number on page 2 is 13, so numbering continues across pages of 12.
        Assert.Equal("13", Regex.Match(Page.Html, "<td class=""forGridCellWidth"" align=""right"">\s*(\d+)").Groups(1).Value)

        Page.Post("btnCancel", "txtLocationName", Token, "txtLocationShortName", Token, "txtBuilding", "main", "txtFloor", "first")
        Assert.Empty(Page.Cells("lblLocationName"))
        Assert.All({"txtLocationName", "txtLocationShortName", "txtBuilding", "txtFloor"}, Sub(field) Assert.Equal("", Page.Fields()(field)))
    End Sub

    Private Shared Function LoadAjax(type As String, filter As String, complete As String) As String
        ' "Conmplete" is the key the page method reads, spelled as it stands.
        Dim body As String = JsonSerializer.Serialize(New With {.paramData = New With {.Type = type, .sFilter = filter, .Conmplete = complete}})
        Dim response As HttpResponseMessage = New HttpClient().PostAsync(PageClient.Url & "/LoadAjax", New StringContent(body, Encoding.UTF8, "application/json")).Result
        ' ASP.NET page methods wrap their return value in a "d" property.
        Return JsonDocument.Parse(response.Content.ReadAsStringAsync().Result).RootElement.GetProperty("d").GetString()
    End Function

    <Fact>
    Public Sub LoadAjaxSuggestsBuildingsFloorsAndShortNames()
        ' "wing" matches EAST WING and WEST WING but not MAIN BLOCK.
        Dim buildings As String = LoadAjax("Building", "wing", "false")
        Assert.Contains("InsertBuilding('EAST WING','B2');", buildings)
        Assert.Contains("InsertBuilding('WEST WING','B3');", buildings)
        Assert.DoesNotContain("MAIN BLOCK", buildings)
        Assert.Contains("InsertFloor('GROUND FLOOR','F0');", LoadAjax("Floor", "ground", "false"))

        ' A lowercase token still finds the uppercase short name.
        Assert.Contains($"InsertShortName('{Token}01'", LoadAjax("Shortname", Token.ToLower(), "false"))
        Assert.DoesNotContain(Token & "AN", LoadAjax("Shortname", Token, "false"))
        ' With "false" the inactive annex is left out, and with "true" it is included.
        Assert.Contains(Token & "AN", LoadAjax("Shortname", Token, "true"))
        Assert.Contains("No Data Found", LoadAjax("Floor", "no such floor", "false"))
    End Sub
End Class
