Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' This is the page class for HK/LocationMaster.aspx. It inherits the code-behind
    ''' HK_LocationMaster and builds the whole control tree: the head links, a ScriptManager, a
    ''' progress indicator, and an UpdatePanel holding the search fields, the location grid and the
    ''' Add/Save/Cancel buttons.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class hk_locationmaster_aspx
        Inherits Global.HK_LocationMaster

        ''' <summary>
        ''' Shared by every instance of this page class. It gates the one-time setup in the
        ''' constructor and becomes True only after the string resource and the dependency list have
        ''' both been assigned.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's string resource as returned by ReadStringResource. FrameworkInitialize
        ''' passes it to SetStringResourcePointer on every request, and each
        ''' CreateResourceBasedLiteralControl call in the builders slices its markup from it by
        ''' offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Holds the wrapped dependency list built from the markup path and the code path.
        ''' FrameworkInitialize hands this same object to AddWrappedFileDependencies on each request
        ''' instead of building it again.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            ' The page's virtual path is set first. Relative URLs such as "~/img/Edit.png" and
            ' "../Img/favicon.ico" resolve against the HK folder.
            Me.AppRelativeVirtualPath = "~/HK/LocationMaster.aspx"
            ' The shared fields are filled once per application domain, by the first instance
            ' created. Every later instance reuses the same string resource and dependency list.
            If Not __initialized Then
                ' The resource is read through the current instance but stored in a shared field,
                ' so later instances never read it again. The resource-based literals in the head,
                ' the summary div and the button area all take their text from this value.
                __stringResource = Me.ReadStringResource()
                ' In Visual Basic the bound in New String(1) is the highest index, not the count.
                ' This array therefore has two slots, 0 and 1, one for each path assigned below.
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/HK/LocationMaster.aspx"
                dependencies(1) = "~/HK/LocationMaster.aspx.vb"
                ' Both the markup file and the code file are registered as dependencies, so
                ' editing either one makes the page build again on the next request.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' The flag is set last, after both shared fields hold their values. The check
                ' above skips only a setup that has already run to its end.
                __initialized = True
            End If
            ' ScriptTimeout is in seconds, so 30,000,000 is about 347 days, which in effect lifts
            ' the limit for this page. ASP.NET ignores this value when the application runs with
            ' debug compilation on.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means handlers are not bound to page events by name. Page_Load and
        ''' similar methods in the base class run only if they are wired with Handles or AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds the title element for the head. The text is added as a LiteralControl child, so
        ''' it renders between the title tags exactly as written. __BuildControl__control2 calls
        ''' this first, so the title comes before every link.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim result As HtmlTitle
            Dim pageTitle As HtmlTitle = New HtmlTitle()
            Dim parser As IParserAccessor = pageTitle
            parser.AddParsedSubObject(New LiteralControl("House Keeping :: Location Master"))
            result = pageTitle
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim result As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            ' The URL goes through the Href property, while each other attribute goes through
            ' IAttributeAccessor into the control's attribute collection and renders as written.
            ' The browser resolves the ../ prefix against the page's URL, which takes it one
            ' folder up from HK.
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            result = link
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim result As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            ' With rel set to shortcut icon, the browser uses this link as the page icon and not
            ' as a stylesheet.
            CType(link, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            link.Href = "../Img/favicon.ico"
            result = link
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim result As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            ' This link and the two after it also declare type text/css. The browser applies
            ' stylesheets in the order __BuildControl__control2 adds them, so a later sheet wins
            ' over an earlier one for rules of equal specificity.
            link.Href = "../PAssessment/css/style.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            result = link
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim result As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            ' This href has no ../ prefix, so it resolves inside the HK folder, to a css folder
            ' next to this page. The other stylesheet links point one level up.
            link.Href = "css/HkStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            result = link
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim result As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../CSS/EMRStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            result = link
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim result As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../CSS/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            result = link
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As HtmlLink
            Dim result As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            result = link
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim result As HtmlHead
            ' The head is created with the tag name head. Its children are added below in render
            ' order: the title first, then the seven links, then the first slice of the string
            ' resource, which therefore renders after every link.
            Dim headControl As HtmlHead = New HtmlHead("head")
            Dim pageTitle As HtmlTitle = __BuildControl__control3()
            Dim link1, link2, link3, link4, link5, link6, link7 As HtmlLink
            Dim parser As IParserAccessor = headControl
            parser.AddParsedSubObject(pageTitle)
            link1 = __BuildControl__control4()
            parser.AddParsedSubObject(link1)
            link2 = __BuildControl__control5()
            parser.AddParsedSubObject(link2)
            link3 = __BuildControl__control6()
            parser.AddParsedSubObject(link3)
            link4 = __BuildControl__control7()
            parser.AddParsedSubObject(link4)
            link5 = __BuildControl__control8()
            parser.AddParsedSubObject(link5)
            link6 = __BuildControl__control9()
            parser.AddParsedSubObject(link6)
            link7 = __BuildControl__control10()
            parser.AddParsedSubObject(link7)
            ' This literal is a slice of the page's string resource starting at offset 0 with
            ' 15853 characters. The slices used by this page must stay in order and touch end to
            ' end: 0+15853=15853, 15853+1119=16972, 16972+463=17435, and 17435+267=17702.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 15853, True))
            result = headControl
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager2() As ScriptManager
            Dim result As ScriptManager
            ' The new ScriptManager is stored in the inherited ScriptManager2 field before its ID
            ' is set. Code in HK_LocationMaster reaches the same instance that sits in the form.
            Dim manager As ScriptManager = New ScriptManager()
            ScriptManager2 = manager
            manager.ID = "ScriptManager2"
            result = manager
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltitile() As HtmlGenericControl
            Dim result As HtmlGenericControl
            ' Builds the title bar div and stores it in the inherited titile field. Only the outer
            ' div is a server control. The nested div and the close image come from one literal,
            ' so script can find btnDialogClose by its id, but the server has no control object
            ' for it.
            Dim titleDiv As HtmlGenericControl = New HtmlGenericControl("div")
            titile = titleDiv
            CType(titleDiv, IAttributeAccessor).SetAttribute("class", "TitleDisplay")
            titleDiv.ID = "titile"
            Dim parser As IParserAccessor = titleDiv
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Location Master" & vbCrLf & "            <div id=""DivRightCloseButton11"">" & vbCrLf & "                <img src=""../Img/whiteclose.png"" id=""btnDialogClose"" style=""margin-left: -3px;"" title=""Close"">" & vbCrLf & "            </div>" & vbCrLf & "        "))
            result = titleDiv
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgess1() As UpdateProgress
            Dim result As UpdateProgress
            ' The control is stored in the inherited UpdateProgess1 field before its template and
            ' ID are set.
            Dim progress As UpdateProgress = New UpdateProgress()
            UpdateProgess1 = progress
            ' No AssociatedUpdatePanelID is set, so this progress template shows for an
            ' asynchronous postback from any panel on the page.
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
            progress.ID = "UpdateProgess1"
            result = progress
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtLocationName() As HtmlInputText
            Dim result As HtmlInputText
            ' Builds the location-name search box and stores it in the inherited txtLocationName
            ' field. It sits inside UpdatePanel1's template, so its value is posted with the
            ' panel's asynchronous postbacks as well as with full ones.
            Dim input As HtmlInputText = New HtmlInputText()
            txtLocationName = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("class", "input_single Mandatory")
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "Location")
            CType(input, IAttributeAccessor).SetAttribute("title", "Location Name")
            ' The Name setter of an HTML input control does not change the rendered name. The
            ' posted field name comes from UniqueID, so this box and txtLocNameSave, which both
            ' set LocationName, still post under different keys.
            input.Name = "LocationName"
            ' tabindex 1 is shared with txtLocNameSave. While one of the two has display: none it
            ' drops out of the tab order, so only the visible one takes the first stop.
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "1")
            input.ID = "txtLocationName"
            ' The search box accepts up to 250 characters. The save input and the grid edit box
            ' accept 240.
            input.MaxLength = 250
            ' The empty value applies only to the first render. On a postback the posted text
            ' replaces it when post data is loaded.
            input.Value = ""
            ' txtLocNameSave also carries autofocus, but it comes later in the markup and starts
            ' hidden. Browsers give autofocus to the first such element, which is this box.
            CType(input, IAttributeAccessor).SetAttribute("autofocus", "autofocus")
            result = input
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtLocNameSave() As HtmlInputText
            Dim result As HtmlInputText
            ' Builds the save twin of the location-name box. It is added right after
            ' txtLocationName in the same cell and differs from it in placeholder, title, starting
            ' visibility and length limit.
            Dim input As HtmlInputText = New HtmlInputText()
            txtLocNameSave = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("class", "input_single Mandatory")
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "Enter Location ")
            CType(input, IAttributeAccessor).SetAttribute("title", "Type New Location")
            input.Name = "LocationName"
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "1")
            input.ID = "txtLocNameSave"
            ' This save input starts hidden. On first render only the search inputs show, since
            ' each field's save twin has display: none.
            CType(input, IAttributeAccessor).SetAttribute("style", "display: none")
            ' A new location name is limited to 240 characters, the same limit as txtEditLocName
            ' in the grid.
            input.MaxLength = 240
            input.Value = ""
            CType(input, IAttributeAccessor).SetAttribute("autofocus", "autofocus")
            result = input
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidlocationCode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            ' Hidden input with no starting value, stored in the inherited hidlocationCode field.
            ' Whatever value it holds on the client posts back with the form, so it can carry a
            ' value between requests without being shown.
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidlocationCode = hidden
            ' HtmlInputHidden already renders type hidden. This call writes the same value into
            ' the attribute collection.
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidlocationCode"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtLocationShortName() As HtmlInputText
            Dim result As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            txtLocationShortName = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("class", "input_single Mandatory")
            ' As with the location boxes, this Name value does not reach the rendered name
            ' attribute. The key still comes from UniqueID.
            input.Name = "LocationShortName"
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "Short Name")
            CType(input, IAttributeAccessor).SetAttribute("title", "Short Name")
            input.ID = "txtLocationShortName"
            ' Short names are capped at 8 characters in all three places: search, save and grid
            ' edit.
            input.MaxLength = 8
            ' The short name is tab stop 2, after the location name (1) and before building (3)
            ' and floor (4).
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "2")
            input.Value = ""
            result = input
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtLocShortSave() As HtmlInputText
            Dim result As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            ' Save twin of the short-name box, added right after it. It shares tabindex 2 and the
            ' 8-character cap, and it starts hidden like txtLocNameSave.
            txtLocShortSave = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("class", "input_single Mandatory")
            input.Name = "LocationShortName"
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "* Enter Short Name")
            CType(input, IAttributeAccessor).SetAttribute("title", "Type New Short Name")
            input.ID = "txtLocShortSave"
            CType(input, IAttributeAccessor).SetAttribute("style", "display: none")
            input.MaxLength = 8
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "2")
            input.Value = ""
            result = input
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidLocCode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            ' The inherited hidLocCode field always points at this page-level input and never at a
            ' row's field, because only this builder assigns that field.
            hidLocCode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidLocCode"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtBuilding() As HtmlInputText
            Dim result As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            ' Builds the building text box and stores it in the inherited txtBuilding field. Its
            ' partner hidBuildingCode is added right after it in the same cell by
            ' __BuildControlSummaryDiv.
            txtBuilding = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("class", "input_single Mandatory")
            ' Building and floor text is limited to 28 characters. The matching hidden fields
            ' hidBuildingCode and hidFloorCode sit next to them to carry codes.
            input.MaxLength = 28
            ' The Name value matches the ID, but the rendered name still comes from UniqueID.
            input.Name = "txtBuilding"
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "Select Building")
            CType(input, IAttributeAccessor).SetAttribute("title", "Building Name")
            input.ID = "txtBuilding"
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "3")
            input.Value = ""
            result = input
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidBuildingCode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            ' Holds a building code on the client. It starts empty, and nothing in this class
            ' fills it.
            hidBuildingCode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidBuildingCode"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtFloor() As HtmlInputText
            Dim result As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            ' Floor box, tab stop 4, with the same 28-character cap as the building box.
            ' hidFloorCode follows it in the same cell.
            txtFloor = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("class", "input_single Mandatory")
            input.MaxLength = 28
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "4")
            input.Name = "txtFloor"
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "Select Floor")
            CType(input, IAttributeAccessor).SetAttribute("title", "Floor  Name")
            input.ID = "txtFloor"
            input.Value = ""
            result = input
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidFloorCode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            hidFloorCode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidFloorCode"
            result = hidden
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As ListItem
            Dim result As ListItem
            Dim item As ListItem = New ListItem()
            ' "Y" is preselected, so a search run without touching the status list filters on
            ' active locations.
            item.Value = "Y"
            item.Selected = True
            item.Text = "Active"
            result = item
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As ListItem
            Dim result As ListItem
            Dim item As ListItem = New ListItem()
            ' N is the only other option, so the status filter holds either Y or N.
            item.Value = "N"
            item.Text = "Inactive"
            result = item
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcmbActive() As HtmlSelect
            Dim result As HtmlSelect
            ' Builds the status filter and stores it in the inherited cmbActive field. Both
            ' options are added as parsed children, which HtmlSelect takes into its Items
            ' collection in order, so index 0 is Y and index 1 is N.
            Dim statusSelect As HtmlSelect = New HtmlSelect()
            cmbActive = statusSelect
            CType(statusSelect, IAttributeAccessor).SetAttribute("class", "input_single2")
            statusSelect.ID = "cmbActive"
            CType(statusSelect, IAttributeAccessor).SetAttribute("title", "Status")
            CType(statusSelect, IAttributeAccessor).SetAttribute("tabindex", "5")
            ' The inline width is 53% of the cell that holds the list, which the literal before it
            ' opens at 10% of the row.
            CType(statusSelect, IAttributeAccessor).SetAttribute("style", "width: 53%;")
            Dim activeItem As ListItem = __BuildControl__control13()
            Dim inactiveItem As ListItem
            Dim parser As IParserAccessor = statusSelect
            parser.AddParsedSubObject(activeItem)
            inactiveItem = __BuildControl__control14()
            parser.AddParsedSubObject(inactiveItem)
            result = statusSelect
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As HtmlButton
            Dim result As HtmlButton
            ' Builds the search button and stores it in the inherited btnSearch field. Its caption
            ' is a literal child, so the text inside the button element renders exactly as
            ' written.
            Dim button As HtmlButton = New HtmlButton()
            btnSearch = button
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            button.ID = "btnSearch"
            ' type button keeps the browser from submitting the form when this button is clicked.
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            CType(button, IAttributeAccessor).SetAttribute("tabindex", "6")
            CType(button, IAttributeAccessor).SetAttribute("title", "Search[CTRL+R]")
            ' The browser binds only the accesskey value, r. The title and the caption text are
            ' display text and create no key bindings.
            CType(button, IAttributeAccessor).SetAttribute("accesskey", "r")
            ' The negative left margin pulls the button 84px left of where its cell would place
            ' it.
            CType(button, IAttributeAccessor).SetAttribute("style", "width: 100px;height:30px;margin-left:-84px; ")
            Dim parser As IParserAccessor = button
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Search[Alt+S]"))
            result = button
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(__ctrl As PagerSettings)
            ' In NumericFirstLast mode the pager shows page numbers plus First and Last links,
            ' placed under the grid.
            __ctrl.Mode = PagerButtons.NumericFirstLast
            __ctrl.FirstPageText = "First"
            __ctrl.NextPageText = "Next"
            __ctrl.PreviousPageText = "Prev."
            __ctrl.LastPageText = "Last"
            ' Bottom places a single pager row below the data rows and none above them.
            __ctrl.Position = PagerPosition.Bottom
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(__ctrl As TableItemStyle)
            __ctrl.CssClass = "pgr"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(__ctrl As TableItemStyle)
            ' The 5px row height is a minimum, and cell content still expands the row.
            __ctrl.Height = New Unit(5.0R, UnitType.Pixel)
            ' The 15px width is applied to the style of each data row. The header and pager rows
            ' do not get it.
            __ctrl.Width = New Unit(15.0R, UnitType.Pixel)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As DataBoundLiteralControl
            Dim result As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                            ")
            literal.SetStaticString(1, vbCrLf & "                                            ")
            ' The number is written only when DataBinding fires, so it appears once the grid has
            ' been data-bound.
            AddHandler literal.DataBinding, AddressOf __DataBind__control21
            result = literal
            Return result
        End Function

        Public Sub __DataBind__control21(sender As Object, e As System.EventArgs)
            Dim container As IDataItemContainer
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            ' BindingContainer is the row that owns the literal. The cast holds because only the
            ' Sl# item template builds this literal, and that template lives inside grid rows.
            container = CType(target.BindingContainer, IDataItemContainer)
            ' The serial number counts over the whole result set, not per page. With PageSize
            ' 12, the first row of page 2 shows "13", so serial numbers run on across pages. It is
            ' worked out from the page index, since Mono's GridView counts DataItemIndex per page.
            target.SetDataBoundString(0, Convert.ToString(grdLocations.PageIndex * grdLocations.PageSize + container.DisplayIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As HiddenField
            Dim result As HiddenField
            Dim hidden As HiddenField = New HiddenField()
            hidden.TemplateControl = Me
            ' This row field shares the ID "hidLocCode" with the page-level hidden input. Each
            ' grid row is its own naming container, so FindControl on a row returns this one,
            ' while a lookup from the page finds the other.
            hidden.ID = "hidLocCode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control22
            result = hidden
            Return result
        End Function

        Public Sub __DataBinding__control22(sender As Object, e As System.EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            ' Page.Eval reads from the data item currently being bound. The row's data must expose
            ' HL_CODE, and a DBNull value becomes an empty string.
            target.Value = Convert.ToString(Me.Eval("HL_CODE"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HiddenField
            Dim result As HiddenField
            ' Builds hidstatus in the Sl# column. Column 0 has no edit template, so GridView uses
            ' this item template for the edit row too. hidstatus therefore exists in both normal
            ' and edit rows.
            Dim hidden As HiddenField = New HiddenField()
            hidden.TemplateControl = Me
            hidden.ID = "hidstatus"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control23
            result = hidden
            Return result
        End Function

        Public Sub __DataBinding__control23(sender As Object, e As System.EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            ' The hidden field keeps the raw HLC_STATUS value, while lblStatus shows the STATUS
            ' column. A row therefore carries both the code and its display text.
            target.Value = Convert.ToString(Me.Eval("HLC_STATUS"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(__ctrl As Control)
            Dim slNoLiteral As DataBoundLiteralControl = __BuildControl__control21()
            Dim locCodeField, statusField As HiddenField
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(slNoLiteral)
            locCodeField = __BuildControl__control22()
            parser.AddParsedSubObject(locCodeField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            statusField = __BuildControl__control23()
            parser.AddParsedSubObject(statusField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As TemplateField
            Dim result As TemplateField
            ' Column 0 of the grid. It has only an item template, which is why its controls also
            ' appear in the row being edited.
            Dim field As TemplateField = New TemplateField()
            ' No extraction method is given (Nothing), so this template takes part in one-way
            ' binding only. On update, NewValues will not hold the edited values; they have to be
            ' read from the row's controls.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control20), Nothing)
            field.HeaderText = "Sl#"
            field.ItemStyle.CssClass = "forGridCellWidth"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Center
            ' Numbers are right-aligned in their cells, while the header text is centered.
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Right
            result = field
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As Label
            Dim result As Label
            ' Read-only display of HLC_LOCATION for a normal row. Its edit-mode counterpart is
            ' txtEditLocName.
            Dim lbl As Label = New Label()
            lbl.TemplateControl = Me
            ' The stylesheet skin is applied before the ID and other properties are set. Any value
            ' set after this line overrides the same value from the theme skin.
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblLocationName"
            AddHandler lbl.DataBinding, AddressOf __DataBinding__control26
            result = lbl
            Return result
        End Function

        Public Sub __DataBinding__control26(sender As Object, e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            target.Text = Convert.ToString(Me.Eval("HLC_LOCATION"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(__ctrl As Control)
            Dim lbl As Label
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            lbl = __BuildControl__control26()
            parser.AddParsedSubObject(lbl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As TextBox
            Dim result As TextBox
            ' Edit box for the location name. In the edit row it is found by the ID txtEditLocName
            ' with the row's FindControl. It starts from the bound HLC_LOCATION value.
            Dim box As TextBox = New TextBox()
            box.TemplateControl = Me
            box.ApplyStyleSheetSkin(Me)
            box.ID = "txtEditLocName"
            CType(box, IAttributeAccessor).SetAttribute("Style", "width: 139px;")
            ' 240 matches txtLocNameSave, so an edited name is held to the same limit as a new
            ' one.
            box.MaxLength = 240
            box.CssClass = "input_single"
            AddHandler box.DataBinding, AddressOf __DataBinding__control28
            result = box
            Return result
        End Function

        Public Sub __DataBinding__control28(sender As Object, e As System.EventArgs)
            Dim target As TextBox = CType(sender, TextBox)
            target.Text = Convert.ToString(Me.Eval("HLC_LOCATION"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(__ctrl As Control)
            Dim box As TextBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            box = __BuildControl__control28()
            parser.AddParsedSubObject(box)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As TemplateField
            Dim result As TemplateField
            ' Column 1 of the grid. The label shows in normal rows, and the text box shows in the
            ' row whose index equals EditIndex.
            Dim field As TemplateField = New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control25), Nothing)
            ' The edit template binds with Eval, not Bind. Edited text in txtEditLocName reaches
            ' the server only through the TextBox itself.
            field.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control27), Nothing)
            field.HeaderText = "Location Name"
            field.ItemStyle.CssClass = "forGridCellWidth"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            result = field
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As Label
            Dim result As Label
            Dim lbl As Label = New Label()
            lbl.TemplateControl = Me
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblShortName"
            AddHandler lbl.DataBinding, AddressOf __DataBinding__control31
            result = lbl
            Return result
        End Function

        Public Sub __DataBinding__control31(sender As Object, e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            target.Text = Convert.ToString(Me.Eval("HLC_SHORTNAME"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control30(__ctrl As Control)
            Dim lbl As Label
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            lbl = __BuildControl__control31()
            parser.AddParsedSubObject(lbl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As TextBox
            Dim result As TextBox
            Dim box As TextBox = New TextBox()
            box.TemplateControl = Me
            box.ApplyStyleSheetSkin(Me)
            CType(box, IAttributeAccessor).SetAttribute("Style", "width: 139px;")
            box.ID = "txtEditLocShName"
            box.MaxLength = 8
            box.CssClass = "input_single"
            AddHandler box.DataBinding, AddressOf __DataBinding__control33
            result = box
            Return result
        End Function

        Public Sub __DataBinding__control33(sender As Object, e As System.EventArgs)
            Dim target As TextBox = CType(sender, TextBox)
            target.Text = Convert.ToString(Me.Eval("HLC_SHORTNAME"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(__ctrl As Control)
            Dim box As TextBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            box = __BuildControl__control33()
            parser.AddParsedSubObject(box)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As TemplateField
            Dim result As TemplateField
            ' Column 2 of the grid. It uses the same layout as the location column: a label when
            ' viewing and a text box when editing.
            Dim field As TemplateField = New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control30), Nothing)
            field.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control32), Nothing)
            field.HeaderText = "Location Short Name"
            field.ItemStyle.CssClass = "forGridCellWidth"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            result = field
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As Label
            Dim result As Label
            Dim lbl As Label = New Label()
            lbl.TemplateControl = Me
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblBuildingName"
            AddHandler lbl.DataBinding, AddressOf __DataBinding__control36
            result = lbl
            Return result
        End Function

        Public Sub __DataBinding__control36(sender As Object, e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            target.Text = Convert.ToString(Me.Eval("BUILD_NAME"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(__ctrl As Control)
            Dim lbl As Label
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            lbl = __BuildControl__control36()
            parser.AddParsedSubObject(lbl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As HiddenField
            Dim result As HiddenField
            Dim hidden As HiddenField = New HiddenField()
            hidden.TemplateControl = Me
            hidden.ID = "hidBuildCodeE"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control38
            result = hidden
            Return result
        End Function

        Public Sub __DataBinding__control38(sender As Object, e As System.EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            ' This keeps the row's BUILD_CODE next to the building list in edit mode. The code
            ' survives even though the list itself has no bound value.
            target.Value = Convert.ToString(Me.Eval("BUILD_CODE"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As DropDownList
            Dim result As DropDownList
            Dim list As DropDownList = New DropDownList()
            list.TemplateControl = Me
            list.ApplyStyleSheetSkin(Me)
            ' No items are declared for cmbBuilding, so it renders empty unless it is filled after
            ' the row enters edit mode.
            list.ID = "cmbBuilding"
            CType(list, IAttributeAccessor).SetAttribute("Style", "width: 139px;")
            result = list
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control37(__ctrl As Control)
            Dim hidden As HiddenField
            Dim list As DropDownList
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            " & vbCrLf & "                                            "))
            hidden = __BuildControl__control38()
            parser.AddParsedSubObject(hidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            list = __BuildControl__control39()
            parser.AddParsedSubObject(list)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            " & vbCrLf & "                                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As TemplateField
            Dim result As TemplateField
            Dim field As TemplateField = New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control35), Nothing)
            field.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control37), Nothing)
            field.HeaderText = "Building Name"
            field.ItemStyle.CssClass = "forGridCellWidth"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            result = field
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As Label
            Dim result As Label
            Dim lbl As Label = New Label()
            lbl.TemplateControl = Me
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblFloorName"
            AddHandler lbl.DataBinding, AddressOf __DataBinding__control42
            result = lbl
            Return result
        End Function

        Public Sub __DataBinding__control42(sender As Object, e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            target.Text = Convert.ToString(Me.Eval("FLOOR_DESC"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control41(__ctrl As Control)
            Dim lbl As Label
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            lbl = __BuildControl__control42()
            parser.AddParsedSubObject(lbl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As HiddenField
            Dim result As HiddenField
            Dim hidden As HiddenField = New HiddenField()
            ' Edit-row hidden field for the floor code. It plays the same role as hidBuildCodeE in
            ' the building column.
            hidden.TemplateControl = Me
            hidden.ID = "hidFloorCodeE"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control44
            result = hidden
            Return result
        End Function

        Public Sub __DataBinding__control44(sender As Object, e As System.EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            ' This keeps the row's FLOOR_CODE in edit mode, alongside cmbFloor.
            target.Value = Convert.ToString(Me.Eval("FLOOR_CODE"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As DropDownList
            Dim result As DropDownList
            Dim list As DropDownList = New DropDownList()
            list.TemplateControl = Me
            list.ApplyStyleSheetSkin(Me)
            ' cmbFloor declares no items and renders empty until it is filled.
            list.ID = "cmbFloor"
            CType(list, IAttributeAccessor).SetAttribute("Style", "width: 139px;")
            result = list
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control43(__ctrl As Control)
            Dim hidden As HiddenField
            Dim list As DropDownList
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            hidden = __BuildControl__control44()
            parser.AddParsedSubObject(hidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            list = __BuildControl__control45()
            parser.AddParsedSubObject(list)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            " & vbCrLf & "                                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As TemplateField
            Dim result As TemplateField
            Dim field As TemplateField = New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control41), Nothing)
            field.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control43), Nothing)
            field.HeaderText = "Floor Name"
            field.ItemStyle.CssClass = "forGridCellWidth"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            result = field
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As Label
            Dim result As Label
            Dim lbl As Label = New Label()
            lbl.TemplateControl = Me
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblStatus"
            AddHandler lbl.DataBinding, AddressOf __DataBinding__control48
            result = lbl
            Return result
        End Function

        Public Sub __DataBinding__control48(sender As Object, e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            ' This is the text shown for the status. The value to compare against the Y/N list
            ' items is held in hidstatus.
            target.Text = Convert.ToString(Me.Eval("STATUS"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control47(__ctrl As Control)
            Dim lbl As Label
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            lbl = __BuildControl__control48()
            parser.AddParsedSubObject(lbl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As ListItem
            Dim result As ListItem
            Dim item As ListItem = New ListItem()
            ' None of these items is marked Selected, so the edit list shows "Active" (Y) until a
            ' value is set on it.
            item.Value = "Y"
            item.Text = "Active"
            result = item
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As ListItem
            Dim result As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "N"
            item.Text = "Inactive"
            result = item
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control51(__ctrl As ListItemCollection)
            ' The edit list's items are added straight to the collection, Active before Inactive.
            ' The index of Y is 0 and the index of N is 1.
            Dim activeItem As ListItem = __BuildControl__control52()
            __ctrl.Add(activeItem)
            Dim inactiveItem As ListItem = __BuildControl__control53()
            __ctrl.Add(inactiveItem)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As DropDownList
            Dim result As DropDownList
            Dim list As DropDownList = New DropDownList()
            list.TemplateControl = Me
            list.ApplyStyleSheetSkin(Me)
            list.ID = "cmbEditStatus"
            __BuildControl__control51(list.Items)
            result = list
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control49(__ctrl As Control)
            Dim list As DropDownList
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            list = __BuildControl__control50()
            parser.AddParsedSubObject(list)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As TemplateField
            Dim result As TemplateField
            Dim field As TemplateField = New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control47), Nothing)
            field.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control49), Nothing)
            field.HeaderText = "Active Status"
            field.ItemStyle.CssClass = "forGridCellWidth"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            result = field
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As ImageButton
            Dim result As ImageButton
            Dim imgButton As ImageButton = New ImageButton()
            imgButton.TemplateControl = Me
            imgButton.ApplyStyleSheetSkin(Me)
            imgButton.ID = "editButton"
            imgButton.ToolTip = "Edit"
            ' "Edit" is a command name the GridView recognizes. Clicking this raises RowEditing,
            ' which must be handled. Renaming it would turn the click into a plain RowCommand.
            imgButton.CommandName = "Edit"
            ' This call goes into the attribute collection and renders as an extra Text attribute.
            ' It does not set the ImageButton's AlternateText.
            CType(imgButton, IAttributeAccessor).SetAttribute("Text", "Edit")
            ' The ~ path resolves from the application root and not from the HK folder, so the
            ' image comes from the root img folder whichever folder the page sits in.
            imgButton.ImageUrl = "~/img/Edit.png"
            result = imgButton
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control55(__ctrl As Control)
            Dim imgButton As ImageButton
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            imgButton = __BuildControl__control56()
            parser.AddParsedSubObject(imgButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As ImageButton
            Dim result As ImageButton
            Dim imgButton As ImageButton = New ImageButton()
            imgButton.TemplateControl = Me
            imgButton.ApplyStyleSheetSkin(Me)
            imgButton.ID = "BtnUpdate"
            imgButton.ToolTip = "Update"
            ' "Update" routes to RowUpdating, which must be handled when no data source control is
            ' attached.
            imgButton.CommandName = "Update"
            CType(imgButton, IAttributeAccessor).SetAttribute("Text", "Update")
            imgButton.ImageUrl = "~/img/checkmark.png"
            result = imgButton
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As ImageButton
            Dim result As ImageButton
            Dim imgButton As ImageButton = New ImageButton()
            imgButton.TemplateControl = Me
            imgButton.ApplyStyleSheetSkin(Me)
            imgButton.ID = "BtnCancel"
            imgButton.ToolTip = "Cancel"
            ' "Cancel" routes to RowCancelingEdit, which also must be handled. Clicking it does
            ' not leave edit mode by itself.
            imgButton.CommandName = "Cancel"
            CType(imgButton, IAttributeAccessor).SetAttribute("Text", "Cancel")
            imgButton.ImageUrl = "~/img/boxclose.png"
            result = imgButton
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control57(__ctrl As Control)
            Dim updateButton, cancelButton As ImageButton
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            updateButton = __BuildControl__control58()
            parser.AddParsedSubObject(updateButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            cancelButton = __BuildControl__control59()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As TemplateField
            Dim result As TemplateField
            Dim field As TemplateField = New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control55), Nothing)
            field.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control57), Nothing)
            result = field
            Return result
        End Function

        ''' <summary>
        ''' The column order here fixes the cell indexes: 0 Sl#, 1 Location Name, 2 Short Name, 3
        ''' Building, 4 Floor, 5 Active Status, 6 Edit/Update/Cancel. Any Cells(n) access depends on
        ''' this order.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(__ctrl As DataControlFieldCollection)
            Dim slNoField As TemplateField = __BuildControl__control19()
            __ctrl.Add(slNoField)
            Dim locationField As TemplateField = __BuildControl__control24()
            __ctrl.Add(locationField)
            Dim shortNameField As TemplateField = __BuildControl__control29()
            __ctrl.Add(shortNameField)
            Dim buildingField As TemplateField = __BuildControl__control34()
            __ctrl.Add(buildingField)
            Dim floorField As TemplateField = __BuildControl__control40()
            __ctrl.Add(floorField)
            Dim statusField As TemplateField = __BuildControl__control46()
            __ctrl.Add(statusField)
            Dim commandField As TemplateField = __BuildControl__control54()
            __ctrl.Add(commandField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlgrdLocations() As GridView
            Dim result As GridView
            ' Builds grdLocations and stores it in the inherited field before any property is set.
            ' The base class's reference and the grid in the tree are the same object.
            Dim grid As GridView = New GridView()
            grdLocations = grid
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "grdLocations"
            grid.CssClass = "CommonTable dataTable"
            grid.BorderStyle = BorderStyle.None
            ' CellPadding and CellSpacing of 0 render the table with no built-in padding or
            ' spacing, so any gap between cells has to come from the stylesheets.
            grid.CellPadding = 0
            grid.CellSpacing = 0
            ' AllowPaging is on and no data source control is attached. When a pager link is
            ' clicked, the grid raises PageIndexChanging, and that event must be handled, or the
            ' grid throws.
            grid.AllowPaging = True
            ' Only the seven template columns declared below are shown. Fields in the data that
            ' have no column here stay hidden.
            grid.AutoGenerateColumns = False
            grid.GridLines = GridLines.None
            ' At 100% the grid spans the full width of the element that holds it.
            grid.Width = New Unit(100.0R, UnitType.Percentage)
            ' A page holds 12 rows, so a result set of 25 rows gives 3 pages, the last one with a
            ' single row.
            grid.PageSize = 12
            ' PagerSettings, PagerStyle and RowStyle are objects the grid already owns, so these
            ' helpers fill them in place. The columns go last, in the order that fixes the cell
            ' indexes.
            __BuildControl__control15(grid.PagerSettings)
            __BuildControl__control16(grid.PagerStyle)
            __BuildControl__control17(grid.RowStyle)
            __BuildControl__control18(grid.Columns)
            result = grid
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSummaryDiv() As HtmlGenericControl
            Dim result As HtmlGenericControl
            ' Builds SummaryDiv, which holds the search row and the grid. Server controls and
            ' literals are added in turn. The rendered order is: resource slice; the location,
            ' short-name, building and floor cells with their twins and hidden fields; the status
            ' list; Search; a second slice; then the grid.
            Dim summary As HtmlGenericControl = New HtmlGenericControl("div")
            SummaryDiv = summary
            summary.TemplateControl = Me
            summary.ID = "SummaryDiv"
            ' With border-box sizing, padding and border count inside the 100% width and height
            ' instead of adding to them.
            CType(summary, IAttributeAccessor).SetAttribute("style", "width:100%;height:100%; margin-top:40px;  box-sizing:border-box;")
            Dim locationName As HtmlInputText
            Dim floorCode As HtmlInputHidden
            Dim activeSelect As HtmlSelect
            Dim searchButton As HtmlButton
            Dim grid As GridView
            Dim locNameSave As HtmlInputText
            Dim locationCode As HtmlInputHidden
            Dim shortName, shortSave As HtmlInputText
            Dim locCode As HtmlInputHidden
            Dim building As HtmlInputText
            Dim buildingCode As HtmlInputHidden
            Dim floor As HtmlInputText
            Dim parser As IParserAccessor = summary
            ' This is the second resource slice. It starts exactly where the head slice ends
            ' (15853) and supplies the opening markup that the location-name input sits inside.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15853, 1119, True))
            locationName = __BuildControltxtLocationName()
            parser.AddParsedSubObject(locationName)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            locNameSave = __BuildControltxtLocNameSave()
            parser.AddParsedSubObject(locNameSave)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            locationCode = __BuildControlhidlocationCode()
            parser.AddParsedSubObject(locationCode)
            ' The cell boundaries in the search row are written as plain text in these literals,
            ' not built as controls. Changing a cell's width means editing the literal that opens
            ' that cell.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                              </td>" & vbCrLf & "                                  <td style=""width:20%;"">" & vbCrLf & " "))
            shortName = __BuildControltxtLocationShortName()
            parser.AddParsedSubObject(shortName)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            shortSave = __BuildControltxtLocShortSave()
            parser.AddParsedSubObject(shortSave)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            locCode = __BuildControlhidLocCode()
            parser.AddParsedSubObject(locCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                  </td>" & vbCrLf & "                              <td style=""width:20%;"">" & vbCrLf & vbCrLf & "                         "))
            building = __BuildControltxtBuilding()
            parser.AddParsedSubObject(building)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            buildingCode = __BuildControlhidBuildingCode()
            parser.AddParsedSubObject(buildingCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                              </td>" & vbCrLf & "                              <td style=""width:20%;"">" & vbCrLf & "                                    "))
            floor = __BuildControltxtFloor()
            parser.AddParsedSubObject(floor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            floorCode = __BuildControlhidFloorCode()
            parser.AddParsedSubObject(floorCode)
            ' The five cells opened by these literals declare 20+20+20+10+10 = 80% between them.
            ' The location cell's opening markup comes from the resource slice.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                              </td>" & vbCrLf & "                              <td style=""width:10%;"">" & vbCrLf & "                          "))
            activeSelect = __BuildControlcmbActive()
            parser.AddParsedSubObject(activeSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                              </td>" & vbCrLf & "                              <td  style=""width:10%;"">" & vbCrLf & "                                   "))
            searchButton = __BuildControlbtnSearch()
            parser.AddParsedSubObject(searchButton)
            ' This slice (16972, 463) holds the markup between the search button and the grid. It
            ' must start where the previous slice ended, 15853+1119.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16972, 463, True))
            grid = __BuildControlgrdLocations()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & vbCrLf & "                      "))
            result = summary
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnAddLocation() As HtmlInputButton
            Dim result As HtmlInputButton
            ' Add Location button, stored in the inherited btnAddLocation field. It is an input of
            ' type button, so clicking it does not submit the form.
            Dim button As HtmlInputButton = New HtmlInputButton()
            btnAddLocation = button
            button.TemplateControl = Me
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(button, IAttributeAccessor).SetAttribute("style", "width: 100px;height:30PX;")
            ' The tab order runs fields 1 to 5, Search and Save 6, Cancel 7, Add Location 8.
            CType(button, IAttributeAccessor).SetAttribute("tabindex", "8")
            button.ID = "btnAddLocation"
            ' For an input button, Value is the caption it shows.
            button.Value = "Add Location"
            CType(button, IAttributeAccessor).SetAttribute("title", "Add Location")
            result = button
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnSave() As HtmlInputButton
            Dim result As HtmlInputButton
            ' Save button, stored in the inherited btnSave field and hidden at first. It is built
            ' after Add Location, so in the markup it follows that button and comes before Cancel.
            Dim button As HtmlInputButton = New HtmlInputButton()
            btnSave = button
            button.TemplateControl = Me
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            ' Save starts hidden and shares tabindex 6 with Search. Browsers order equal tabindex
            ' values by their position in the document.
            CType(button, IAttributeAccessor).SetAttribute("style", "width: 100px; height:30PX; " & vbCrLf & "                               display: none")
            CType(button, IAttributeAccessor).SetAttribute("tabindex", "6")
            button.ID = "btnSave"
            button.Value = "Save Location"
            CType(button, IAttributeAccessor).SetAttribute("title", "Save Location [ALT+S]")
            result = button
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnCancel() As HtmlButton
            Dim result As HtmlButton
            ' Cancel button, with its caption as a literal child. accesskey O is the only key
            ' binding set on it; the title and caption are display text.
            Dim button As HtmlButton = New HtmlButton()
            btnCancel = button
            button.TemplateControl = Me
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            button.ID = "btnCancel"
            CType(button, IAttributeAccessor).SetAttribute("accesskey", "O")
            CType(button, IAttributeAccessor).SetAttribute("style", "width: 100px; height:30px;")
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            CType(button, IAttributeAccessor).SetAttribute("title", "Clear Fields [ALT+C]")
            CType(button, IAttributeAccessor).SetAttribute("tabindex", "7")
            Dim parser As IParserAccessor = button
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Cancel[Alt+O]"))
            result = button
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(__ctrl As Control)
            Dim summary As HtmlGenericControl
            Dim addButton, saveButton As HtmlInputButton
            Dim cancelButton As HtmlButton
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
            summary = __BuildControlSummaryDiv()
            parser.AddParsedSubObject(summary)
            ' This is the last resource slice (17435, 267). It fills the markup between the
            ' summary div and the Add Location button.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17435, 267, True))
            addButton = __BuildControlbtnAddLocation()
            parser.AddParsedSubObject(addButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             " & vbCrLf & "                             " & vbCrLf & "                            "))
            saveButton = __BuildControlbtnSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                              "))
            cancelButton = __BuildControlbtnCancel()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "      " & vbCrLf & "                             </div>" & vbCrLf & "            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim result As UpdatePanel
            Dim panel As UpdatePanel = New UpdatePanel()
            UpdatePanel1 = panel
            ' Everything in this template re-renders on partial postbacks. The grid, the search
            ' inputs and the three buttons all post back asynchronously and are replaced together.
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12))
            panel.ID = "UpdatePanel1"
            ' The style is set only if the panel type exposes IAttributeAccessor; otherwise the
            ' step is skipped without error.
            If TypeOf panel Is IAttributeAccessor Then CType(panel, IAttributeAccessor).SetAttribute("style", "width:100%; height:100%;")
            result = panel
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim result As HtmlForm
            ' Builds form1 and stores it in the inherited field. Inside the form the order is
            ' ScriptManager2, the title div, UpdateProgess1, the save message, then UpdatePanel1.
            Dim formControl As HtmlForm = New HtmlForm()
            form1 = formControl
            formControl.ID = "form1"
            Dim manager As ScriptManager
            Dim titleDiv As HtmlGenericControl
            Dim progress As UpdateProgress
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = formControl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            ' The ScriptManager is added to the form before the UpdateProgress and the
            ' UpdatePanel. Both need it, and it has to come earlier in the tree than any control
            ' that uses it.
            manager = __BuildControlScriptManager2()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         "))
            ' The title div also sits outside UpdatePanel1, so only full page loads render it.
            titleDiv = __BuildControltitile()
            parser.AddParsedSubObject(titleDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  " & vbCrLf & "        "))
            progress = __BuildControlUpdateProgess1()
            ' UpdateProgess1 is a direct child of the form, outside UpdatePanel1, so it stays in
            ' place when the panel's content is replaced.
            parser.AddParsedSubObject(progress)
            ' The save message sits outside UpdatePanel1, so partial postbacks never re-render it.
            ' Whatever shows or hides it keeps its state across grid and search requests.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""divSaveMessage"" style=""width: 300px; "">" & vbCrLf & "            Data Saved.</div>" & vbCrLf & "    " & vbCrLf & "        " & vbCrLf & "      " & vbCrLf & "        "))
            panel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         " & vbCrLf & vbCrLf & "    "))
            result = formControl
            Return result
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(__ctrl As hk_locationmaster_aspx)
            ' Culture is set before any control exists, so every Convert.ToString(...,
            ' CurrentCulture) in the row bindings formats with the request's culture.
            Me.InitializeCulture()
            Dim headControl As HtmlHead
            Dim formControl As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            ' The doctype and the opening html tag are plain text written before the head control.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html >" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            headControl = __BuildControl__control2()
            parser.AddParsedSubObject(headControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            ' The form is the only server control in the body, so every interactive control on the
            ' page lives under it.
            formControl = __BuildControlform1()
            parser.AddParsedSubObject(formControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base initialization runs first, then the resource pointer, the control tree, the
            ' dependency registration and request validation, in that order.
            MyBase.FrameworkInitialize()
            ' The resource pointer must be set before the control tree is built, because the tree
            ' pulls literal markup out of that resource by offset and length.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Registers the shared dependency list for this request after the control tree has
            ' been built.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' This turns on request validation for the form, query string and cookies. A posted
            ' value that looks like markup, such as text beginning with "<" in a location name,
            ' raises an exception when the collection is first read.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' This fixed value goes into the view-state check for this page type. If the control
            ' layout changes, this value must change with it, or view state posted from the old
            ' layout could be applied to the new control tree.
            Return -1790299935
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
            ' This runs the standard page lifecycle for the request.
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
