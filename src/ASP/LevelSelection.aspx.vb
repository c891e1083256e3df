' Builds the server control tree and markup for a stock selection page. The page has a head with a
' title, stylesheets and a script seeded with today's date. Its form holds a ScriptManager, an
' UpdateProgress and an UpdatePanel, and the panel contains three areas: a generic picker with a
' date range, a level view driven by nested repeaters, and a summary panel with generic and
' category repeaters. FrameworkInitialize points the page at a shared string resource, then
' __BuildControlTree runs the builders top-down. Each builder creates one control, stores it in an
' inherited field where one exists, adds its children through IParserAccessor in markup order, and
' returns it. Repeater templates are delegates run once per header, item or footer, and their
' DataBinding handlers copy named columns of RepeaterItem.DataItem into literals, labels and
' hidden inputs.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class pharmacystore_levelselection_aspx
        Inherits Global.PharmacyStore_LevelSelection
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared by every instance in the application domain. It guards the one-time block in New,
        ''' so the string resource and the dependency list are built by the first instance and
        ''' reused by all later ones.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the object returned by ReadStringResource. FrameworkInitialize hands it to each
        ''' instance through SetStringResourcePointer, so every offset/length pair used by
        ''' CreateResourceBasedLiteralControl and WriteUTF8ResourceString indexes into this one
        ''' object.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the two paths listed in New. FrameworkInitialize registers it on each
        ''' request through AddWrappedFileDependencies.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Set on every construction, outside the one-time block, because it is per-instance
            ' state rather than shared.
            Me.AppRelativeVirtualPath = "~/PharmacyStore/LevelSelection.aspx"
            ' Only an instance that finds the flag unset takes this branch. Later instances skip
            ' it and rely on the shared fields it filled.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' An upper bound of 1 gives two elements, one for the markup path and one for the
                ' code path below.
                Dim dependencies(1) As String
                dependencies(0) = "~/PharmacyStore/LevelSelection.aspx"
                dependencies(1) = "~/PharmacyStore/LevelSelection.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is measured in seconds and is assigned on every construction, not only
            ' the first. 30000000 / 86400 is about 347 days, so the request time limit is
            ' effectively lifted for this page.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False turns off automatic wiring of page event methods by name.
        ''' Page_Load-style methods run only if they are hooked explicitly with Handles or
        ''' AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Opening Stock"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../jqueryui/css/listbox.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            ' Controls(3) of the head, rendered after the listbox script tag written in
            ' __Render__control2.
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            ' Controls(4) of the head, the last link, written just before the resource slice that
            ' precedes the date values.
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim title As HtmlTitle = Me.__BuildControl__control3()
            Dim link1, link2, link3, link4 As HtmlLink
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(title)
            link1 = Me.__BuildControl__control4()
            parser.AddParsedSubObject(link1)
            link2 = Me.__BuildControl__control5()
            parser.AddParsedSubObject(link2)
            link3 = Me.__BuildControl__control6()
            parser.AddParsedSubObject(link3)
            link4 = Me.__BuildControl__control7()
            parser.AddParsedSubObject(link4)
            ' After this call the head renders only what the delegate writes. A child that is
            ' added here but never referenced by index in the delegate would produce no output.
            head.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
            Return head
        End Function

        ''' <summary>
        ''' Writes the head contents in this order: title, resource slice 0–534, links 1 and 2, the
        ''' listbox script tag, links 3 and 4, slice 534–2882, the two dates, then slice 2882–18245.
        ''' parameterContainer is the HtmlHead itself, so Controls(n) are the children added by
        ''' __BuildControl__control2.
        ''' </summary>
        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            ' Slices are given as offset and length and follow one another without gaps. Here 0 +
            ' 534 = 534 starts the next slice, and 534 + 2348 = 2882 starts the last one. Across
            ' the whole page they run up to 31615 + 453 = 32068, so changing one length means
            ' shifting every later offset.
            Me.WriteUTF8ResourceString(__w, 0, 534, True)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            ' Written as plain text between the second and third links, so the listbox script
            ' appears after listbox.css and before the site stylesheets.
            __w.Write(vbCrLf & "    <script src=""../jqueryui/js/listbox.js""></script>" & vbCrLf & "    " & vbCrLf & "    ")
            parameterContainer.Controls(3).RenderControl(__w)
            parameterContainer.Controls(4).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 534, 2348, True)
            ' The invariant culture keeps the separator as '/' whatever the server culture,
            ' matching the dd/mm/yyyy placeholders on the date boxes. Day 5 of month 3 renders as
            ' 05/03 followed by the four-digit year. DateTime.Now is server local time.
            __w.Write(DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
            ' This text closes the quoted argument that received the first date and opens the
            ' value for #txtTo. So the first date lands inside script begun in the previous slice,
            ' and the second becomes txtTo's initial client-side value.
            __w.Write("');" & vbCrLf & "                $('#txtTo').val('")
            ' DateTime.Now is read again here rather than reused, so each date reflects the moment
            ' it is written.
            __w.Write(DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
            Me.WriteUTF8ResourceString(__w, 2882, 15363, True)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divNormalMessage"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim ctrl As New UpdateProgress()
            Me.divLoadMessage = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
            ctrl.AssociatedUpdatePanelID = "UpdatePanel1"
            ctrl.ID = "divLoadMessage"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivPageHead() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.DivPageHead = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "TitleDisplay")
            ctrl.ID = "DivPageHead"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Level One" & vbCrLf & "        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnLevelType() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnLevelType = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnLevelType"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidHospitalRateRound() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidHospitalRateRound = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidHospitalRateRound"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidHospitalQtyRound() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidHospitalQtyRound = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidHospitalQtyRound"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnGenCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnGenCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnGenCode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnGenCount() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnGenCount = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnGenCount"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As CheckBox
            Dim ctrl As New CheckBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ToolTip = "Select All"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 18px;")
            ctrl.ID = "chkSelectAll"
            ctrl.CssClass = "SelAll"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim selectAll As CheckBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18245, 663, True))
            selectAll = Me.__BuildControl__control11()
            parser.AddParsedSubObject(selectAll)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    </thead>" & vbCrLf & "                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As DataBoundLiteralControl
            ' Three static strings around two bound values, rendered as static0, value0, static1,
            ' value1, static2. This opens a row, puts the full CMC_DESC in the first cell's title
            ' attribute, and makes the TrimString result the cell's visible text.
            Dim ctrl As New DataBoundLiteralControl(3, 2)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style=""width: 12%;"" title='")
            ctrl.SetStaticString(1, "'>" & vbCrLf & "                                        ")
            ctrl.SetStaticString(2, vbCrLf & "                                        " & vbCrLf & "                                        ")
            ' The literal has no values until DataBind runs. When a postback rebuilds items from
            ' view state this handler is not called, and the saved text is rendered instead.
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control13
            Return ctrl
        End Function

        ''' <summary>
        ''' Runs once per item when the repeater is data bound. BindingContainer is the RepeaterItem
        ''' whose DataItem holds the row, and the late-bound lookup by column name needs that column
        ''' on every row. Convert.ToString turns a DBNull into an empty string.
        ''' </summary>
        Public Sub __DataBind__control13(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("CMC_DESC"), CultureInfo.CurrentCulture))
            ' TrimString receives the raw column value and 65, and its result is what the cell
            ' shows. The previous line keeps the untrimmed text for the hover title.
            target.SetDataBoundString(1, Convert.ToString(Me.TrimString(Container.DataItem("CMC_DESC"), 65), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnGenericCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control14
            Return ctrl
        End Function

        Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("CM_CODE"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Row checkbox with class chkboxClass. The same ID, chkRoWSelect, is used in rptCategory
        ''' rows, where the class is chkboxClassCate instead.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As CheckBox
            Dim ctrl As New CheckBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 18px;")
            ctrl.ID = "chkRoWSelect"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chkboxClass")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control13()
            Dim hidden As HtmlInputHidden
            Dim rowSelect As CheckBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
            hidden = Me.__BuildControl__control14()
            parser.AddParsedSubObject(hidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 2%;"">" & vbCrLf & "                                        "))
            rowSelect = Me.__BuildControl__control15()
            parser.AddParsedSubObject(rowSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </table>" & vbCrLf & "                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptGeneric() As Repeater
            Dim ctrl As New Repeater()
            Me.rptGeneric = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control16))
            ctrl.ID = "rptGeneric"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtFromDate() As TextBox
            Dim ctrl As New TextBox()
            Me.txtFromDate = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtFromDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "W100 Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 59%")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtToDate() As TextBox
            Dim ctrl As New TextBox()
            Me.txtToDate = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtToDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "W100 Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 59%")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnShow() As Button
            Dim ctrl As New Button()
            Me.btnShow = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnShow"
            ctrl.CssClass = "NewButton EditClass"
            ctrl.Text = " Show "
            ctrl.ToolTip = "Show"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnCancel() As Button
            Dim ctrl As New Button()
            Me.btnCancel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnCancel"
            ctrl.CssClass = "NewButton"
            ctrl.Text = " Close"
            ctrl.ToolTip = "Close"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivGeneric() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divGeneric = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%")
            ctrl.ID = "divGeneric"
            Dim genericRepeater As Repeater
            Dim fromDate, toDate As TextBox
            Dim showButton, cancelButton As Button
            Dim parser As IParserAccessor = ctrl
            ' Starts at 18908 = 18245 + 663, the end of the rptGeneric header slice.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18908, 259, True))
            genericRepeater = Me.__BuildControlrptGeneric()
            parser.AddParsedSubObject(genericRepeater)
            ' 18908 + 259 = 19167 and 19167 + 744 = 19911. Each slice begins exactly where the
            ' previous one ends.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19167, 744, True))
            fromDate = Me.__BuildControltxtFromDate()
            parser.AddParsedSubObject(fromDate)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19911, 372, True))
            toDate = Me.__BuildControltxtToDate()
            parser.AddParsedSubObject(toDate)
            ' 19911 + 372 = 20283, and this slice's end, 20283 + 368 = 20651, is where the
            ' rptSelectionProcessLevel header slice starts.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20283, 368, True))
            showButton = Me.__BuildControlbtnShow()
            parser.AddParsedSubObject(showButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            cancelButton = Me.__BuildControlbtnCancel()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        " & vbCrLf & "                    </div>" & vbCrLf & "                    " & vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkAllItems"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "SelAllItems")
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "CheckAllItems(this);")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As Control)
            Dim allItems As HtmlInputCheckBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20651, 2797, True))
            allItems = Me.__BuildControl__control18()
            parser.AddParsedSubObject(allItems)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                        </thead>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As DataBoundLiteralControl
            ' Two static strings around one value: a shaded row whose first cell reads "Category:"
            ' followed by mcc_alias.
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    <tr style=""background-color: rgba(119, 118, 112, 0.91); color: white;"">" & vbCrLf & "                                        <td>" & vbCrLf & "                                            Category:" & vbCrLf & "                                            ")
            ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control20
            Return ctrl
        End Function

        Public Sub __DataBind__control20(ByVal sender As Object, ByVal e As EventArgs)
            ' Column names in this repeater are lower case (mcc_alias, cm_code, cmc_desc), while
            ' rptGeneric uses CM_CODE and CMC_DESC. Whether case matters depends on the type of
            ' the bound item, so keep the spellings the data source uses.
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("mcc_alias"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidCMCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control21
            Return ctrl
        End Function

        ''' <summary>
        ''' Copies cm_code for the current outer item. A DBNull leaves the value empty.
        ''' </summary>
        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("cm_code"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td colspan=""7"">" & vbCrLf & "                                            Generic:" & vbCrLf & "                                            ")
            ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td colspan=""3"">" & vbCrLf & "                                            " & vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td colspan=""11"">" & vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control22
            Return ctrl
        End Function

        Public Sub __DataBind__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("cmc_desc"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblItem"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control26
            Return ctrl
        End Function

        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnQucSlNo"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control27
            Return ctrl
        End Function

        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("QUC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItcSlNo"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control28
            Return ctrl
        End Function

        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("ITC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblsucOrMfName"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control29
            Return ctrl
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' VB's If() evaluates only the branch it picks. When NULLcheck of SU_CODE is not empty
            ' the label shows SUC_NAME, otherwise MFC_DESC, so a row with SU_CODE set shows the
            ' supplier name even if MFC_DESC is also filled.
            target.Text = Convert.ToString(If(Me.NULLcheck(Container.DataItem("SU_CODE")) <> "", Container.DataItem("SUC_NAME"), Container.DataItem("MFC_DESC")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(3, 2)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                                                <div id=""DivSupplier"" title=""Supplier"" class=""Supplier Legend LGShadow"" style='")
            ctrl.SetStaticString(1, "'>" & vbCrLf & "                                                                    S" & vbCrLf & "                                                                </div>" & vbCrLf & "                                                                <div id=""DivManufacturer"" title=""Manufacturer"" class=""Manufacturer Legend LGShadow""" & vbCrLf & "                                                                    style='")
            ctrl.SetStaticString(2, "'>" & vbCrLf & "                                                                    M" & vbCrLf & "                                                                </div>" & vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 12%;"">" & vbCrLf & "                                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control30
            Return ctrl
        End Function

        ''' <summary>
        ''' Sets the style for each badge. The "S" supplier div is shown when QUC_MFCODE is empty,
        ''' and the "M" manufacturer div when SU_CODE is empty. A row with SU_CODE set and
        ''' QUC_MFCODE empty shows only S, a row with neither shows both, and a row with both shows
        ''' neither.
        ''' </summary>
        Public Sub __DataBind__control30(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' IIf evaluates both arguments before choosing, which makes no difference here because
            ' both are fixed strings.
            target.SetDataBoundString(0, Convert.ToString(IIf(Me.NULLcheck(Container.DataItem("QUC_MFCODE")) = "", "display:block;cursor: pointer", "display:none;cursor: pointer"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(IIf(Me.NULLcheck(Container.DataItem("SU_CODE")) = "", "display:block;cursor: pointer", "display:none;cursor: pointer"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblManufacturer"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control31
            Return ctrl
        End Function

        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Container.DataItem("MANUFITEMS"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblQty"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control32
            Return ctrl
        End Function

        ''' <summary>
        ''' FormatNumber rounds QUN_QTY to the decimals in hidHospitalQtyRound. With "2", a value of
        ''' 1234.5 shows as 1234.50, with no group separators because of TriState.False. With an
        ''' empty field, Val gives 0 and 7.46 shows as 7. A value of "2.6" would give CInt(2.6) = 3
        ''' decimals. The decimal separator follows the current culture.
        ''' </summary>
        Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(FormatNumber(Container.DataItem("QUN_QTY"), CInt(Val(hidHospitalQtyRound.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblFreeQty"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control33
            Return ctrl
        End Function

        ''' <summary>
        ''' Free quantity is copied as is, without the quantity rounding applied to lblQty.
        ''' </summary>
        Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Container.DataItem("QUN_FREEQTY"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblRate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control34
            Return ctrl
        End Function

        ''' <summary>
        ''' Formats QUN_RATE with the decimals held in hidHospitalRateRound, read fresh for every
        ''' item during binding.
        ''' </summary>
        Public Sub __DataBinding__control34(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(FormatNumber(Container.DataItem("QUN_RATE"), CInt(Val(hidHospitalRateRound.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblTax"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control35
            Return ctrl
        End Function

        ''' <summary>
        ''' This handler and the next two, for tax percentage and discount percentage, copy their
        ''' columns through Convert.ToString only. They are not rounded by FormatNumber and appear
        ''' as the current culture renders the raw value.
        ''' </summary>
        Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Container.DataItem("TXC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblTaxPer"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control36
            Return ctrl
        End Function

        ''' <summary>
        ''' Tax percentage copied without rounding.
        ''' </summary>
        Public Sub __DataBinding__control36(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Container.DataItem("QUN_TAXPER"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "DisPer"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control37
            Return ctrl
        End Function

        ''' <summary>
        ''' Discount percentage, shown in the label whose ID is DisPer.
        ''' </summary>
        Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Container.DataItem("QUN_DISPER"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblUnitRate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control38
            Return ctrl
        End Function

        ''' <summary>
        ''' Shows netfigure rounded to the rate decimals, the same way as lblRate.
        ''' </summary>
        Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(FormatNumber(Container.DataItem("netfigure"), CInt(Val(hidHospitalRateRound.Value)), TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnUnitRate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control39
            Return ctrl
        End Function

        ''' <summary>
        ''' Keeps netfigure unformatted. With rate decimals of 2, a netfigure of 12.3456 shows as
        ''' 12.35 in lblUnitRate, while this input keeps 12.3456 in current-culture text.
        ''' </summary>
        Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("netfigure"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkSelect"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chkboxItemsClass")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.MaxLength = 40
            ctrl.ID = "txtRemarks"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:224px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As ListItem
            Dim item As New ListItem()
            item.Value = "P"
            item.Text = "Primary"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As ListItem
            Dim item As New ListItem()
            item.Value = "S"
            item.Text = "Secondary"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control44(ByVal __ctrl As ListItemCollection)
            Dim primaryItem As ListItem = Me.__BuildControl__control45()
            __ctrl.Add(primaryItem)
            Dim secondaryItem As ListItem = Me.__BuildControl__control46()
            __ctrl.Add(secondaryItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As DropDownList
            Dim ctrl As New DropDownList()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlType"
            ctrl.AutoPostBack = True
            ctrl.EnableViewState = True
            Me.__BuildControl__control44(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("span")
            ctrl.TemplateControl = Me
            ctrl.ID = "spnselecttype"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "selecttype")
            Dim typeList As DropDownList
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        Selection Type:" & vbCrLf & "                                                           "))
            typeList = Me.__BuildControl__control43()
            parser.AddParsedSubObject(typeList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "                      " & vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As Control)
            Dim itemLabel As Label = Me.__BuildControl__control26()
            Dim taxLabel, taxPerLabel, discountLabel, unitRateLabel As Label
            Dim unitRateHidden As HtmlInputHidden
            Dim selectBox As HtmlInputCheckBox
            Dim remarksText As HtmlInputText
            Dim selectTypeSpan As HtmlGenericControl
            Dim qucSlNoHidden, itcSlNoHidden As HtmlInputHidden
            Dim nameLabel As Label
            Dim legendLiteral As DataBoundLiteralControl
            Dim manufacturerLabel, qtyLabel, freeQtyLabel, rateLabel As Label
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(itemLabel)
            qucSlNoHidden = Me.__BuildControl__control27()
            parser.AddParsedSubObject(qucSlNoHidden)
            itcSlNoHidden = Me.__BuildControl__control28()
            parser.AddParsedSubObject(itcSlNoHidden)
            nameLabel = Me.__BuildControl__control29()
            parser.AddParsedSubObject(nameLabel)
            legendLiteral = Me.__BuildControl__control30()
            parser.AddParsedSubObject(legendLiteral)
            manufacturerLabel = Me.__BuildControl__control31()
            parser.AddParsedSubObject(manufacturerLabel)
            qtyLabel = Me.__BuildControl__control32()
            parser.AddParsedSubObject(qtyLabel)
            freeQtyLabel = Me.__BuildControl__control33()
            parser.AddParsedSubObject(freeQtyLabel)
            rateLabel = Me.__BuildControl__control34()
            parser.AddParsedSubObject(rateLabel)
            taxLabel = Me.__BuildControl__control35()
            parser.AddParsedSubObject(taxLabel)
            taxPerLabel = Me.__BuildControl__control36()
            parser.AddParsedSubObject(taxPerLabel)
            discountLabel = Me.__BuildControl__control37()
            parser.AddParsedSubObject(discountLabel)
            unitRateLabel = Me.__BuildControl__control38()
            parser.AddParsedSubObject(unitRateLabel)
            unitRateHidden = Me.__BuildControl__control39()
            parser.AddParsedSubObject(unitRateHidden)
            selectBox = Me.__BuildControl__control40()
            parser.AddParsedSubObject(selectBox)
            remarksText = Me.__BuildControl__control41()
            parser.AddParsedSubObject(remarksText)
            selectTypeSpan = Me.__BuildControl__control42()
            parser.AddParsedSubObject(selectTypeSpan)
            ' The delegate is set on the RepeaterItem passed in, so every nested item renders
            ' through the same method, each with its own children.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control25))
        End Sub

        ''' <summary>
        ''' Places the item's children by index among resource slices and fixed text. Item markup
        ''' starts with slice 23448–24023, and the slices that follow at 24023, 24280, 24537, 24794,
        ''' 25051 and 25308 (mostly 257 long) sit between successive labels.
        ''' </summary>
        Private Sub __Render__control25(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 23448, 575, True)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "                                                                ")
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf & "                                                                ")
            parameterContainer.Controls(2).RenderControl(__w)
            __w.Write(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 12%;"">" & vbCrLf & "                                                                ")
            parameterContainer.Controls(3).RenderControl(__w)
            parameterContainer.Controls(4).RenderControl(__w)
            parameterContainer.Controls(5).RenderControl(__w)
            ' 23448 + 575 = 24023, the start of this slice. The one after starts at 24023 + 257 =
            ' 24280.
            Me.WriteUTF8ResourceString(__w, 24023, 257, True)
            parameterContainer.Controls(6).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 24280, 257, True)
            parameterContainer.Controls(7).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 24537, 257, True)
            parameterContainer.Controls(8).RenderControl(__w)
            __w.Write(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 10%; text-align: left;padding-left:49px"">" & vbCrLf & "                                                                ")
            parameterContainer.Controls(9).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 24794, 257, True)
            parameterContainer.Controls(10).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 25051, 257, True)
            parameterContainer.Controls(11).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 25308, 258, True)
            parameterContainer.Controls(12).RenderControl(__w)
            __w.Write(vbCrLf & "                                                                ")
            parameterContainer.Controls(13).RenderControl(__w)
            ' 25308 + 258 = 25566, and this slice ends at 25566 + 407 = 25973, where the DivView
            ' slice begins.
            Me.WriteUTF8ResourceString(__w, 25566, 407, True)
            parameterContainer.Controls(14).RenderControl(__w)
            __w.Write("</span>" & vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                        ")
            ' txtRemarks, Controls(15), and the selection-type span with ddlType, Controls(16),
            ' are written only when the request's lvl value equals "L4". On other levels they are
            ' still created and bound but produce no markup. Request(...) searches the query
            ' string, form, cookies and server variables, and a missing lvl yields Nothing, which
            ' VB's = treats as an empty string.
            If Me.Request("lvl") = "L4" Then
                __w.Write(vbCrLf & "                                                        <tr>" & vbCrLf & "                                                        <td colspan=""9"" style=""font-weight:bold; font-size:12px;"">" & vbCrLf & "                                                        Remarks:  ")
                parameterContainer.Controls(15).RenderControl(__w)
                __w.Write(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td>" & vbCrLf & "                                                        ")
                parameterContainer.Controls(16).RenderControl(__w)
                __w.Write(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                        ")
            End If
            ' Every item, not only the last, ends by writing a closing table tag.
            __w.Write(vbCrLf & "                                                    </table>" & vbCrLf & "                                                ")
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As Repeater
            Dim ctrl As New Repeater()
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control24))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control25))
            ctrl.ID = "rptSelectionProcessLevelItems"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As Control)
            Dim categoryLiteral As DataBoundLiteralControl = Me.__BuildControl__control20()
            Dim codeHidden As HtmlInputHidden
            Dim genericLiteral As DataBoundLiteralControl
            Dim itemsRepeater As Repeater
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(categoryLiteral)
            codeHidden = Me.__BuildControl__control21()
            parser.AddParsedSubObject(codeHidden)
            genericLiteral = Me.__BuildControl__control22()
            parser.AddParsedSubObject(genericLiteral)
            itemsRepeater = Me.__BuildControl__control23()
            parser.AddParsedSubObject(itemsRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control47(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </table>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptSelectionProcessLevel() As Repeater
            Dim ctrl As New Repeater()
            Me.rptSelectionProcessLevel = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control17))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control19))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control47))
            ctrl.ID = "rptSelectionProcessLevel"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan3() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("span")
            Me.Span3 = ctrl
            ctrl.ID = "Span3"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("- Supplier"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan1() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("span")
            Me.Span1 = ctrl
            ctrl.ID = "Span1"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("- Manufacturer"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivView() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.DivView = ctrl
            ctrl.ID = "DivView"
            ctrl.Visible = True
            Dim levelRepeater As Repeater
            Dim supplierSpan, manufacturerSpan As HtmlGenericControl
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div id=""DivRpt"" style=""width: 99%; max-height: 440px; overflow: auto; margin-left: 7px;"">" & vbCrLf & "                            "))
            levelRepeater = Me.__BuildControlrptSelectionProcessLevel()
            parser.AddParsedSubObject(levelRepeater)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25973, 396, True))
            supplierSpan = Me.__BuildControlSpan3()
            parser.AddParsedSubObject(supplierSpan)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26369, 295, True))
            manufacturerSpan = Me.__BuildControlSpan1()
            parser.AddParsedSubObject(manufacturerSpan)
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "                        </div>" & vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnBack() As Button
            Dim ctrl As New Button()
            Me.btnBack = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnBack"
            ctrl.CssClass = "NewButton"
            ctrl.Text = " Back "
            ctrl.ToolTip = "Back"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnLowest() As Button
            Dim ctrl As New Button()
            Me.btnLowest = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnLowest"
            ctrl.CssClass = "NewButton"
            ctrl.Text = " Select Lowest "
            ctrl.ToolTip = "Select Lowest"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As Button
            Dim ctrl As New Button()
            Me.btSave = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btSave"
            ctrl.CssClass = "NewButton"
            ctrl.Text = " Save "
            ctrl.ToolTip = "Save"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClose() As Button
            Dim ctrl As New Button()
            Me.btnClose = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnClose"
            ctrl.CssClass = "NewButton"
            ctrl.Text = " Close "
            ctrl.ToolTip = "Close"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLevelSelections() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divLevelSelections = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLevelSelections"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%; padding: 16px; margin-left: 8px;" & vbCrLf & "                    border: solid 1px; height: 527px; border-color: #824208;")
            Dim viewDiv As HtmlGenericControl
            Dim backButton, lowestButton, saveButton, closeButton As Button
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            viewDiv = Me.__BuildControlDivView()
            parser.AddParsedSubObject(viewDiv)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26664, 289, True))
            backButton = Me.__BuildControlbtnBack()
            parser.AddParsedSubObject(backButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            lowestButton = Me.__BuildControlbtnLowest()
            parser.AddParsedSubObject(lowestButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            saveButton = Me.__BuildControlbtSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf & "                        "))
            closeButton = Me.__BuildControlbtnClose()
            parser.AddParsedSubObject(closeButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div></div>" & vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As CheckBox
            Dim ctrl As New CheckBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ToolTip = "Select All"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 18px;")
            ctrl.ID = "chkSelectAll"
            ctrl.CssClass = "SelAllGeneric1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control48(ByVal __ctrl As Control)
            Dim selectAll As CheckBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26953, 824, True))
            selectAll = Me.__BuildControl__control49()
            parser.AddParsedSubObject(selectAll)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                        </thead>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(4, 3)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    <tr data-gencode='")
            ctrl.SetStaticString(1, "'>" & vbCrLf & "                                        <td title=' ")
            ctrl.SetStaticString(2, "' style=""width: 10%;"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(3, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control51
            Return ctrl
        End Function

        ''' <summary>
        ''' Reads three columns per row, so CM_CODE, title and CMC_DESC must all exist on the bound
        ''' item. DBNull values become empty text.
        ''' </summary>
        Public Sub __DataBind__control51(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("CM_CODE"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(Container.DataItem("title"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(Container.DataItem("CMC_DESC"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCatCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control52
            Return ctrl
        End Function

        Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("CM_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As CheckBox
            Dim ctrl As New CheckBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 18px;")
            ctrl.ID = "chkRoWSelectGeneric"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chkboxClassGeneric")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control50(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control51()
            Dim hidden As HtmlInputHidden
            Dim rowSelect As CheckBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
            hidden = Me.__BuildControl__control52()
            parser.AddParsedSubObject(hidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 2%;"">" & vbCrLf & "                                            "))
            rowSelect = Me.__BuildControl__control53()
            parser.AddParsedSubObject(rowSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control54(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </table>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptGeneric1() As Repeater
            Dim ctrl As New Repeater()
            Me.rptGeneric1 = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control48))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control50))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control54))
            ctrl.ID = "rptGeneric1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As CheckBox
            Dim ctrl As New CheckBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ToolTip = "Select All"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 18px;")
            ctrl.ID = "chkSelectAll"
            ctrl.CssClass = "SelAll1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control55(ByVal __ctrl As Control)
            Dim selectAll As CheckBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27777, 810, True))
            selectAll = Me.__BuildControl__control56()
            parser.AddParsedSubObject(selectAll)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                        </thead>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(3, 2)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    <tr data-catcode='")
            ctrl.SetStaticString(1, "'>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(2, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control58
            Return ctrl
        End Function

        Public Sub __DataBind__control58(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("MEDCATCODE"), CultureInfo.CurrentCulture))
            ' CStr needs a string-convertible value, so a DBNull in MEDCATDESC makes it throw
            ' InvalidCastException, unlike Convert.ToString, which yields empty text. StrConv with
            ' ProperCase capitalises each word, turning ORAL TABLETS into Oral Tablets.
            target.SetDataBoundString(1, Convert.ToString(StrConv(CStr(Container.DataItem("MEDCATDESC")), VbStrConv.ProperCase), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCatCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control59
            Return ctrl
        End Function

        Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("MEDCATCODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As CheckBox
            Dim ctrl As New CheckBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 18px;")
            ctrl.ID = "chkRoWSelect"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "chkboxClassCate")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control57(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control58()
            Dim hidden As HtmlInputHidden
            Dim rowSelect As CheckBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
            hidden = Me.__BuildControl__control59()
            parser.AddParsedSubObject(hidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 2%;"">" & vbCrLf & "                                            "))
            rowSelect = Me.__BuildControl__control60()
            parser.AddParsedSubObject(rowSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control61(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </table>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptCategory() As Repeater
            Dim ctrl As New Repeater()
            Me.rptCategory = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control55))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control57))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control61))
            ctrl.ID = "rptCategory"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtFrom() As TextBox
            Dim ctrl As New TextBox()
            Me.txtFrom = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtFrom"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 77%")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkSelectAllGeneric1() As CheckBox
            Dim ctrl As New CheckBox()
            Me.chkSelectAllGeneric1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ToolTip = "Select All"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 18px;")
            ctrl.ID = "chkSelectAllGeneric1"
            ctrl.CssClass = "SelAllGeneric"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtTo() As TextBox
            Dim ctrl As New TextBox()
            Me.txtTo = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtTo"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 77%")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkSelectAll1() As CheckBox
            Dim ctrl As New CheckBox()
            Me.chkSelectAll1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ToolTip = "Select All"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 18px;")
            ctrl.ID = "chkSelectAll1"
            ctrl.CssClass = "selectallcategory1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnselect() As Button
            Dim ctrl As New Button()
            Me.btnselect = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnselect"
            ctrl.CssClass = "NewButton"
            ctrl.Text = "OK"
            ctrl.ToolTip = "OK"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnReset() As Button
            Dim ctrl As New Button()
            Me.btnReset = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnReset"
            ctrl.CssClass = "NewButton"
            ctrl.Text = "Reset"
            ctrl.ToolTip = "Reset"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnWindowClose() As Button
            Dim ctrl As New Button()
            Me.btnWindowClose = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnWindowClose"
            ctrl.CssClass = "NewButton"
            ctrl.Text = "Close"
            ctrl.ToolTip = "Close"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 100px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnGencode1() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnGencode1 = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnGencode1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnCatcode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnCatcode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCatcode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivReorderUpdation() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divReorderUpdation = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%")
            ctrl.ID = "divReorderUpdation"
            Dim genericRepeater As Repeater
            Dim genCodeHidden, catCodeHidden As HtmlInputHidden
            Dim categoryRepeater As Repeater
            Dim fromText As TextBox
            Dim selectAllGeneric As CheckBox
            Dim toText As TextBox
            Dim selectAllCategory As CheckBox
            Dim selectButton, resetButton, windowCloseButton As Button
            Dim parser As IParserAccessor = ctrl
            ' 28587 = 27777 + 810, directly after the rptCategory header slice.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28587, 358, True))
            genericRepeater = Me.__BuildControlrptGeneric1()
            parser.AddParsedSubObject(genericRepeater)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28945, 556, True))
            categoryRepeater = Me.__BuildControlrptCategory()
            parser.AddParsedSubObject(categoryRepeater)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29501, 921, True))
            fromText = Me.__BuildControltxtFrom()
            parser.AddParsedSubObject(fromText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            selectAllGeneric = Me.__BuildControlchkSelectAllGeneric1()
            parser.AddParsedSubObject(selectAllGeneric)
            ' 29501 + 921 = 30422, and this slice runs to 30422 + 680 = 31102.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30422, 680, True))
            toText = Me.__BuildControltxtTo()
            parser.AddParsedSubObject(toText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            selectAllCategory = Me.__BuildControlchkSelectAll1()
            parser.AddParsedSubObject(selectAllCategory)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31102, 513, True))
            selectButton = Me.__BuildControlbtnselect()
            parser.AddParsedSubObject(selectButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            resetButton = Me.__BuildControlbtnReset()
            parser.AddParsedSubObject(resetButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            windowCloseButton = Me.__BuildControlbtnWindowClose()
            parser.AddParsedSubObject(windowCloseButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </table>" & vbCrLf & "                                "))
            genCodeHidden = Me.__BuildControlhdnGencode1()
            parser.AddParsedSubObject(genCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            catCodeHidden = Me.__BuildControlhdnCatcode()
            parser.AddParsedSubObject(catCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        </div>" & vbCrLf & "                      " & vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSummaryDiv() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.SummaryDiv = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "SummaryDiv"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 613px; width: 100%; margin-top: 0px;")
            Dim reorderDiv As HtmlGenericControl
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div id=""divMessage"" class=""divNormalMessage"" style=""display: none"">" & vbCrLf & "                    </div>" & vbCrLf & "                    " & vbCrLf & "                    "))
            reorderDiv = Me.__BuildControldivReorderUpdation()
            parser.AddParsedSubObject(reorderDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnCategoryCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnCategoryCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCategoryCode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            Dim levelType, rateRound, qtyRound, genCode, genCount As HtmlInputHidden
            Dim genericDiv, levelSelectionsDiv, summary As HtmlGenericControl
            Dim categoryCode As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            levelType = Me.__BuildControlhdnLevelType()
            parser.AddParsedSubObject(levelType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                 "))
            rateRound = Me.__BuildControlhidHospitalRateRound()
            parser.AddParsedSubObject(rateRound)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
            qtyRound = Me.__BuildControlhidHospitalQtyRound()
            parser.AddParsedSubObject(qtyRound)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            genCode = Me.__BuildControlhdnGenCode()
            parser.AddParsedSubObject(genCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            genCount = Me.__BuildControlhdnGenCount()
            parser.AddParsedSubObject(genCount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            genericDiv = Me.__BuildControldivGeneric()
            parser.AddParsedSubObject(genericDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            levelSelectionsDiv = Me.__BuildControldivLevelSelections()
            parser.AddParsedSubObject(levelSelectionsDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            summary = Me.__BuildControlSummaryDiv()
            parser.AddParsedSubObject(summary)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""cssNoContent"" id=""infodiv"" style=""margin-top: 59px; display: none"">" & vbCrLf & "                    No Data Found !</div>" & vbCrLf & "                "))
            categoryCode = Me.__BuildControlhdnCategoryCode()
            parser.AddParsedSubObject(categoryCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            Me.UpdatePanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
            ctrl.ID = "UpdatePanel1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            Dim scriptManager As ScriptManager
            Dim loadMessage As UpdateProgress
            Dim pageHead As HtmlGenericControl
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            scriptManager = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div>" & vbCrLf & "        "))
            loadMessage = Me.__BuildControldivLoadMessage()
            parser.AddParsedSubObject(loadMessage)
            ' 31615 + 453 = 32068 ends the last slice read from the resource.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31615, 453, True))
            pageHead = Me.__BuildControlDivPageHead()
            parser.AddParsedSubObject(pageHead)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""spacerdiv"">" & vbCrLf & "        </div>" & vbCrLf & "        <div class=""spacerdiv"">" & vbCrLf & "        </div>" & vbCrLf & "        "))
            panel = Me.__BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_levelselection_aspx)
            Me.InitializeCulture()
            ' Event validation is off. Under Mono an input that was not rendered, such as
            ' txtRemarks below Level Four, still reads the postback and fails validation, which the
            ' .NET Framework skips.
            __ctrl.EnableEventValidation = False
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = Me.__BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1849910743
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class
End Namespace
