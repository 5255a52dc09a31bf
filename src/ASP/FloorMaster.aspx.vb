' Builds the whole control tree of a page for keeping floor records. The page has a head with a
' title and stylesheet links, then a form with a script manager, a title bar, a progress indicator
' and a conditionally refreshed panel. That panel holds a floor-name box, a hidden code field,
' search, save and clear buttons, and a paged grid of floors. FrameworkInitialize drives it all:
' it points the page at its shared string resource, then calls __BuildControlTree, which walks
' down the builder functions in render order, then registers file dependencies and request
' validation. Each builder creates one control, stores it in the matching page field when there is
' one, and hands it to its parent with AddParsedSubObject. Grid rows are filled later by
' data-binding handlers that read FLOOR_DESC and FLOOR_CODE from the current data item.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Partial Public Class hk_floormaster_aspx
        Inherits Global.HK_FloorMaster

        ''' <summary>
        ''' Shared by every instance in the application domain; set once the first constructor has
        ''' loaded the string resource and dependency list, so later instances skip that work.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's string resource; FrameworkInitialize hands it to
        ''' SetStringResourcePointer, and each CreateResourceBasedLiteralControl call cuts a slice
        ''' of literal markup out of it by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped list of the markup and code-behind paths, registered on every request in
        ''' FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            ' The app-relative path is set before ReadStringResource and the dependency wrapping
            ' run, since both work relative to this page.
            Me.AppRelativeVirtualPath = "~/HK/FloorMaster.aspx"
            ' Only the first instance fills the shared fields; every later constructor reuses the
            ' cached resource and dependency objects.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' New String(1) gives an upper bound of 1, so the array holds exactly two paths,
                ' at indexes 0 and 1.
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/HK/FloorMaster.aspx"
                dependencies(1) = "~/HK/FloorMaster.aspx.vb"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' Runs for every instance, not just the first; the value is in seconds and only takes
            ' effect when the application runs with debugging off.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False stops ASP.NET from wiring Page_Load-style methods by name, so page event
        ''' handlers must be hooked up explicitly, for example with Handles clauses.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Title text is added as a literal child, so it renders exactly as written.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("House Keeping :: Floor Master"))
            Return ctrl
        End Function

        ''' <summary>
        ''' Theme stylesheet link; __BuildControl__control10 adds the same href again as the last
        ''' link in the head.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            ' HtmlLink has a typed property only for Href, so rel goes through IAttributeAccessor
            ' and is rendered verbatim.
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        ''' <summary>
        ''' The page lives at ~/HK/, so ../Img/favicon.ico points at ~/Img/favicon.ico.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As New HtmlLink()
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            ctrl.Href = "../Img/favicon.ico"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../PAssessment/css/style.css"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As New HtmlLink()
            ' This href has no leading ../, so from ~/HK/FloorMaster.aspx it points at
            ' ~/HK/css/HkStyle.css.
            ctrl.Href = "css/HkStyle.css"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../CSS/EMRStyle.css"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../CSS/EMRPatientRecord.css"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' This link comes after the site stylesheets, so where its selectors tie with theirs, its
        ''' rules win in the cascade.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            ' Built with the "head" tag name; the page's Header property finds this control, and
            ' the title and any header registration depend on it.
            Dim head As New HtmlHead("head")
            Dim title As HtmlTitle = __BuildControl__control3()
            Dim link1, link2, link3, link4, link5, link6, link7 As HtmlLink
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(title)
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
            ' Resource slices chain end to end: this one covers characters 0 to 2707, and the
            ' slices in __BuildControl__control12 start at 2708 = 0 + 2708, 3423 = 2708 + 715 and
            ' 3793 = 3423 + 370. Changing one length shifts every later offset. The True flag
            ' marks each slice as ASCII-only.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 2708, True))
            Return head
        End Function

        ''' <summary>
        ''' The script manager is placed before UpdatePanel1 and UpdateProgess1 in the form, because
        ''' those controls look for a ScriptManager during their own initialization and throw if
        ''' none is found.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager2() As ScriptManager
            Dim ctrl As New ScriptManager()
            ScriptManager2 = ctrl
            ctrl.ID = "ScriptManager2"
            Return ctrl
        End Function

        ''' <summary>
        ''' Title bar div; its close image is static markup with no server handler, so any click
        ''' behaviour comes from client script.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltitile() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            titile = ctrl
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "TitleDisplay")
            ctrl.ID = "titile"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Floor Master" & vbCrLf & "            <div id=""DivRightCloseButton11"">" & vbCrLf & "                <img src=""../Img/whiteclose.png"" id=""btnDialogClose"" style=""margin-left: -3px;"" title=""Close"">" & vbCrLf & "            </div>" & vbCrLf & "        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Content of the progress template; the builder runs each time the template is
        ''' instantiated into a container.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        ''' <summary>
        ''' No AssociatedUpdatePanelID is set, so this indicator shows during any asynchronous
        ''' postback on the page, not only UpdatePanel1's.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgess1() As UpdateProgress
            Dim ctrl As New UpdateProgress()
            UpdateProgess1 = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
            ctrl.ID = "UpdateProgess1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Main floor-name entry box. It sits directly in UpdatePanel1's content, so its ID is
        ''' unique there, even though the grid's edit template reuses "txtFloorName" inside each
        ''' row's own naming container.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtFloorName() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtFloorName = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "input_single Mandatory")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Floor Name")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("title", "Location Name")
            ctrl.Name = "LocationName"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("tabindex", "1")
            ctrl.ID = "txtFloorName"
            ' Renders maxlength="48", which the browser applies while the user types.
            ctrl.MaxLength = 48
            ' Starts empty on each build; on a postback, the posted value replaces it during load.
            ctrl.Value = ""
            Return ctrl
        End Function

        ''' <summary>
        ''' Hidden field carrying a floor code between client and server; it starts with no value.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhidFllorCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidFllorCode = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFllorCode"
            Return ctrl
        End Function

        ''' <summary>
        ''' The type="button" attribute keeps the button itself from submitting the form when
        ''' clicked.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As HtmlButton
            Dim ctrl As New HtmlButton()
            btnSearch = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;margin-top:0px; height:30px;" & vbCrLf & "                         ")
            ctrl.ID = "btnSearch"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("accesskey", "r")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("tabindex", "6")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("title", "Search Based On Conditions")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Search[Alt+R]"))
            Return ctrl
        End Function

        ''' <summary>
        ''' Shows numbered page links plus First and Last. NextPageText and PreviousPageText are
        ''' only read in the NextPrevious modes, so under NumericFirstLast only "First" and "Last"
        ''' appear beside the numbers.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As PagerSettings)
            __ctrl.Mode = PagerButtons.NumericFirstLast
            __ctrl.FirstPageText = "First"
            __ctrl.NextPageText = "Next"
            __ctrl.PreviousPageText = "Prev."
            __ctrl.LastPageText = "Last"
            __ctrl.Position = PagerPosition.Bottom
        End Sub

        ''' <summary>
        ''' The pgr class styles the pager row at the grid's bottom.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "pgr"
        End Sub

        ''' <summary>
        ''' Applied to every data row of the grid: 5 pixels high and 10 percent wide.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As TableItemStyle)
            __ctrl.Height = New Unit(5.0R, UnitType.Pixel)
            __ctrl.Width = New Unit(10.0R, UnitType.Percentage)
        End Sub

        ''' <summary>
        ''' Row-number literal: static string 0, then the bound slot, then static string 1, matching
        ''' the (2, 1) counts.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    ")
            ctrl.SetStaticString(1, vbCrLf & "                                    <style=""width:10%;"">" & vbCrLf & "                                    " & vbCrLf & "                                    </style>" & vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control19
            Return ctrl
        End Function

        ''' <summary>
        ''' Runs as each row binds. BindingContainer is the grid row, whose DataItemIndex is
        ''' zero-based, so the item at index 0 shows "1" and the item at index 9 shows "10".
        ''' </summary>
        Public Sub __DataBind__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            container = DirectCast(literal.BindingContainer, IDataItemContainer)
            literal.SetDataBoundString(0, Convert.ToString(container.DataItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control19()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As TemplateField
            Dim field As New TemplateField()
            ' The extractor argument is Nothing, so no two-way bound values are collected from
            ' this template.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control18), Nothing)
            field.HeaderText = "Sl#"
            field.ControlStyle.CssClass = "test"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.Width = New Unit(10.0R, UnitType.Percentage)
            Return field
        End Function

        ''' <summary>
        ''' Same static, bound, static layout as the row number, but filled with the floor
        ''' description.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control23
            Return ctrl
        End Function

        Public Sub __DataBind__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim literal As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
            container = DirectCast(literal.BindingContainer, IDataItemContainer)
            ' Me.Eval reads the page's current data item, which during grid binding is the row
            ' being bound; a DBNull description converts to an empty string.
            literal.SetDataBoundString(0, Convert.ToString(Me.Eval("FLOOR_DESC"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Read-mode label. Its ID repeats in every row but stays unique, because each grid row is
        ''' its own naming container.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("label")
            ctrl.TemplateControl = Me
            ctrl.ID = "lblFlorName"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width:10%;")
            Dim literal As DataBoundLiteralControl = __BuildControl__control23()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(literal)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal __ctrl As Control)
            Dim label As HtmlGenericControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            label = __BuildControl__control22()
            parser.AddParsedSubObject(label)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <style=""width:10%;"">" & vbCrLf & "                                        " & vbCrLf & "                                    </style>" & vbCrLf & "                                "))
        End Sub

        ''' <summary>
        ''' Edit-mode text box with the same ID and 48-character cap as the top entry box, but
        ''' scoped to the row being edited.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtFloorName"
            ctrl.MaxLength = 48
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width:20%;")
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control25
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the edit box with the current description. The template has no extractor, so the
        ''' grid's NewValues will not hold this text; update code reads it from the control itself.
        ''' </summary>
        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim input As HtmlInputText = DirectCast(sender, HtmlInputText)
            container = DirectCast(input.BindingContainer, IDataItemContainer)
            input.Value = Convert.ToString(Me.Eval("FLOOR_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFlCode"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control26
            Return ctrl
        End Function

        ''' <summary>
        ''' Stores FLOOR_CODE in the edited row, so the row's key is posted back along with the
        ''' changed description.
        ''' </summary>
        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As IDataItemContainer
            Dim hidden As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
            container = DirectCast(hidden.BindingContainer, IDataItemContainer)
            hidden.Value = Convert.ToString(Me.Eval("FLOOR_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As Control)
            Dim input As HtmlInputText
            Dim hidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            input = __BuildControl__control25()
            parser.AddParsedSubObject(input)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            hidden = __BuildControl__control26()
            parser.AddParsedSubObject(hidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <style=""width:10%;"">" & vbCrLf & "                                      " & vbCrLf & "                                    </style>" & vbCrLf & "                                "))
        End Sub

        ''' <summary>
        ''' The grid swaps templates by EditIndex: rows in read mode show the label, and the row at
        ''' EditIndex shows the text box and hidden code.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control21), Nothing)
            field.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control24), Nothing)
            field.HeaderText = "Floor"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        ''' <summary>
        ''' CommandName "Edit" makes the grid raise RowEditing with this row's index; whichever
        ''' handler responds decides whether EditIndex changes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ' The skin is applied before the explicit properties below, so those properties
            ' override any skin values.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "editButton"
            ctrl.ToolTip = "Edit"
            ctrl.CommandName = "Edit"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("Text", "Edit")
            ctrl.ImageUrl = "~/img/Edit.png"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As Control)
            Dim editButton As ImageButton
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            editButton = __BuildControl__control29()
            parser.AddParsedSubObject(editButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <style=""width:10%;"">" & vbCrLf & "                                        " & vbCrLf & "                                    </style> " & vbCrLf & "                                "))
        End Sub

        ''' <summary>
        ''' CommandName "Update" makes the grid raise RowUpdating for the row being edited.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "BtnUpdate"
            ctrl.ToolTip = "Update"
            ctrl.CommandName = "Update"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("Text", "Update")
            ctrl.ImageUrl = "~/img/checkmark.png"
            Return ctrl
        End Function

        ''' <summary>
        ''' CommandName "Cancel" makes the grid raise RowCancelingEdit.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "BtnCancel"
            ctrl.ToolTip = "Cancel"
            ctrl.CommandName = "Cancel"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("Text", "Cancel")
            ctrl.ImageUrl = "~/img/boxclose.png"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control30(ByVal __ctrl As Control)
            Dim updateButton, cancelButton As ImageButton
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            updateButton = __BuildControl__control31()
            parser.AddParsedSubObject(updateButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            cancelButton = __BuildControl__control32()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <style=""width:10%;"">" & vbCrLf & "                                        " & vbCrLf & "                                    </style>" & vbCrLf & "                                "))
        End Sub

        ''' <summary>
        ''' Action column with no header text; it shows the edit button normally, and update plus
        ''' cancel while the row is in edit mode.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control28), Nothing)
            field.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control30), Nothing)
            Return field
        End Function

        ''' <summary>
        ''' The order of the Add calls is the display order: row number, floor, actions.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As DataControlFieldCollection)
            Dim numberField As TemplateField = __BuildControl__control17()
            __ctrl.Add(numberField)
            Dim floorField As TemplateField = __BuildControl__control20()
            __ctrl.Add(floorField)
            Dim buttonField As TemplateField = __BuildControl__control27()
            __ctrl.Add(buttonField)
        End Sub

        ''' <summary>
        ''' AutoGenerateColumns is False, so only the three template columns appear, whatever other
        ''' fields the bound data carries.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlgrdFloor() As GridView
            Dim ctrl As New GridView()
            grdFloor = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "grdFloor"
            ctrl.CssClass = "CommonTable dataTable"
            ctrl.BorderStyle = BorderStyle.None
            ctrl.CellPadding = 4
            ctrl.AllowPaging = True
            ctrl.AutoGenerateColumns = False
            ctrl.GridLines = GridLines.None
            ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            ' Ten rows per page: 25 floors give pages of 10, 10 and 5 rows, so the pager shows
            ' three numbered links.
            ctrl.PageSize = 10
            ' The helpers below change the grid's own pager, style and column objects in place, so
            ' they need the grid to exist first.
            __BuildControl__control13(ctrl.PagerSettings)
            __BuildControl__control14(ctrl.PagerStyle)
            __BuildControl__control15(ctrl.RowStyle)
            __BuildControl__control16(ctrl.Columns)
            Return ctrl
        End Function

        ''' <summary>
        ''' Save button; its label comes from Value, and type="button" keeps it from submitting the
        ''' form by itself.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSave() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            btnSave = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("tabindex", "7")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; height:30px;" & vbCrLf & "                           ")
            ctrl.ID = "btnSave"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("accesskey", "S")
            ctrl.Value = "Save[Alt+S]"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("title", "Save New Floor")
            Return ctrl
        End Function

        ''' <summary>
        ''' Clear button; unlike Save, its label is a literal child because HtmlButton renders its
        ''' content between tags.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnCancel() As HtmlButton
            Dim ctrl As New HtmlButton()
            btnCancel = ctrl
            ctrl.TemplateControl = Me
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.ID = "btnCancel"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;height:30px;" & vbCrLf & "                                ")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("accesskey", "c")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("title", "Clear All The Values")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("tabindex", "7")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Clear[Alt+C]"))
            Return ctrl
        End Function

        ''' <summary>
        ''' Content of UpdatePanel1. Resource slices and literal markup are interleaved with
        ''' controls, such as the closing td before the search button's 20 percent cell, so the
        ''' markup and the order of controls must be changed together.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim floorName As HtmlInputText
            Dim floorCode As HtmlInputHidden
            Dim searchButton As HtmlButton
            Dim grid As GridView
            Dim saveButton As HtmlInputButton
            Dim cancelButton As HtmlButton
            Dim parser As IParserAccessor = __ctrl
            ' Slice of 715 characters starting at 2708, placed before the floor-name box.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2708, 715, True))
            floorName = __BuildControltxtFloorName()
            parser.AddParsedSubObject(floorName)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            floorCode = __BuildControlhidFllorCode()
            parser.AddParsedSubObject(floorCode)
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:20%;"">" & vbCrLf & vbCrLf & "                            "))
            searchButton = __BuildControlbtnSearch()
            parser.AddParsedSubObject(searchButton)
            ' Slice of 370 characters starting at 3423, placed between the search button and the
            ' grid.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3423, 370, True))
            grid = __BuildControlgrdFloor()
            parser.AddParsedSubObject(grid)
            ' Slice of 271 characters starting at 3793, ending at character 4063, placed between
            ' the grid and the save button.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3793, 271, True))
            saveButton = __BuildControlbtnSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                         "))
            cancelButton = __BuildControlbtnCancel()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                       " & vbCrLf & "            "))
        End Sub

        ''' <summary>
        ''' Conditional mode: the panel re-renders on an asynchronous postback only when one of its
        ''' own controls posts back or server code calls Update.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            UpdatePanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12))
            ctrl.ID = "UpdatePanel1"
            ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
            Return ctrl
        End Function

        ''' <summary>
        ''' Wrapper div holding the update panel; its fixed 40-pixel top margin leaves room below
        ''' the title bar.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSummaryDiv() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            SummaryDiv = ctrl
            ctrl.ID = "SummaryDiv"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "width:100%;height:100%; margin-top:40px; box-sizing:border-box;")
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        "))
            panel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' The form holds every interactive control, so their postbacks all go through it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            form1 = ctrl
            ctrl.ID = "form1"
            Dim scriptManager As ScriptManager
            Dim titleDiv As HtmlGenericControl
            Dim progress As UpdateProgress
            Dim summary As HtmlGenericControl
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            scriptManager = __BuildControlScriptManager2()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & " " & vbCrLf & "        " & vbCrLf & "      "))
            titleDiv = __BuildControltitile()
            parser.AddParsedSubObject(titleDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            progress = __BuildControlUpdateProgess1()
            parser.AddParsedSubObject(progress)
            ' divSaveMessage and divErrorMessage are plain markup with fixed ids outside
            ' UpdatePanel1, so asynchronous postbacks do not re-render them; they change only
            ' through client script or a full postback.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "        <div id=""divSaveMessage"" style=""width: 300px; z-index: 100;"">" & vbCrLf & "            Data Saved.</div>" & vbCrLf & "        <div id=""divErrorMessage"" style=""top=100%;"">" & vbCrLf & "        </div>" & vbCrLf & " "))
            summary = __BuildControlSummaryDiv()
            parser.AddParsedSubObject(summary)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <!--container-->" & vbCrLf & "    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' InitializeCulture runs before any control exists, so the page's culture settings are in
        ''' place for the rest of the request.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As hk_floormaster_aspx)
            InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            ' Doctype and opening html tag come first, and the closing tags come last, so the head
            ' and form land between them.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html >" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Order matters here: the string resource pointer is set before __BuildControlTree, whose
        ''' resource-based literals read from it, and dependencies and validation follow once the
        ''' tree exists.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so later reads of Form, QueryString and Cookies are
            ' checked for markup-like input and throw HttpRequestValidationException if it is
            ' found.
            Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns the same fixed integer for every instance of this page type.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 327229584
        End Function

        ''' <summary>
        ''' Passes straight to the base Page pipeline, which calls FrameworkInitialize and runs the
        ''' page life cycle.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
