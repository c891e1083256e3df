Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core

Partial Class PharmacyStore_LevelSelection
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page-level table field; none of the methods shown read or write it.
    ''' </summary>
    Dim _DtList As DataTable = New DataTable
    ''' <summary>
    ''' Shared helper used for the session check, for client script registration, for dd/MM/yyyy
    ''' date parsing and formatting, and for exception logging.
    ''' </summary>
    Dim _genFun As New GenFunction
    Dim _PharmacyStoreBLL As New PharmacyStoreBLL
    ''' <summary>
    ''' The session check runs on every request, postbacks included, before anything else is set up.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            _genFun.CheckSession()

            ' Level setup happens only on the first request. On postbacks the chosen level
            ' survives in hdnLevelType, and the button handlers read that value.
            If Not IsPostBack Then
                ' A missing or unrecognised lvl value matches no branch. In that case no level is
                ' stored, no list is filled and the heading is not set, but the date boxes below
                ' are still defaulted.
                If Not IsNothing(Request("lvl")) Then
                    ' Levels L1 to L3 share one layout: the generic picker (rptGeneric) is shown
                    ' and the summary area is hidden. Only the stored level code and the heading
                    ' text differ.
                    If Request("lvl") = "L1" Then
                        hdnLevelType.Value = "L1"
                        divGeneric.Visible = True
                        SummaryDiv.Visible = False
                        FillGeneric()
                        DivPageHead.InnerText = "Selection Process - Level One"
                    ElseIf Request("lvl") = "L2" Then
                        hdnLevelType.Value = "L2"
                        DivPageHead.InnerText = "Selection Process - Level Two"
                        divGeneric.Visible = True
                        SummaryDiv.Visible = False
                        FillGeneric()
                    ElseIf Request("lvl") = "L3" Then
                        hdnLevelType.Value = "L3"
                        divGeneric.Visible = True
                        SummaryDiv.Visible = False
                        FillGeneric()
                        DivPageHead.InnerText = "Selection Process - Level Three"
                    ElseIf Request("lvl") = "L4" Then
                        hdnLevelType.Value = "L4"
                        DivPageHead.InnerText = "Selection Process - Level Four"
                        divGeneric.Visible = False
                        SummaryDiv.Visible = True
                        FillGeneric1()
                        FillCategory()
                    End If
                End If
                ' Both date pairs default to today. txtFromDate/txtToDate feed btnShow (L1 to L3),
                ' and txtFrom/txtTo feed btnselect (L4).
                txtFromDate.Text = _genFun.GetDateString(Date.Today, "dd/MM/yyyy")
                txtToDate.Text = _genFun.GetDateString(Date.Today, "dd/MM/yyyy")
                txtFrom.Text = _genFun.GetDateString(Date.Today, "dd/MM/yyyy")
                txtTo.Text = _genFun.GetDateString(Date.Today, "dd/MM/yyyy")
                divLevelSelections.Visible = False

            End If
            ' DateFunction is registered on every request so the client-side date handling is set
            ' up again after each postback.
            _genFun.RunScript(Me, "DateFunction();", True)

        Catch ex As Exception
            ' Any exception is logged with the method name and raw URL, and the page continues to
            ' render whatever state was reached.
            Dim _genFun As New GenFunction
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , " & "Exception: " & ex.Message & " " & "Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try


    End Sub
    ''' <summary>
    ''' Binds the category repeater for L4 from GetMedCategory with an empty argument. On zero rows
    ''' nothing is bound and the client table script is not registered.
    ''' </summary>
    Private Sub FillCategory()
        Dim _Dt As DataTable = New DataTable
        Try
            _Dt = New MedicineBLL().GetMedCategory("")
            If _Dt.Rows.Count > 0 Then
                _genFun.RunScript(Me, "SetDatatableCategory();", True)
                rptCategory.DataSource = _Dt
                rptCategory.DataBind()
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , " & "Exception: " & ex.Message & " " & "Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Loads the L4 generic list and shapes the description column for display before binding. A
    ''' long name is shortened in the grid, and its full text is kept in the added "title" column.
    ''' </summary>
    Private Sub FillGeneric1()
        Dim _Dt As DataTable = New DataTable
        Try
            _Dt = New PharmacyStoreBLL().GetGenericDetails("")
            If _Dt.Rows.Count > 0 Then
                _genFun.RunScript(Me, "SetDatatableGeneric();", True)
                ' The "title" column is added only when rows exist, because the method returns
                ' early on an empty table.
                _Dt.Columns.Add("title")
                For Each row As DataRow In _Dt.Rows
                    ' Worked example: a 35-character proper-cased name stores all 35 characters in
                    ' title and 27 characters plus "..." (30 in total) in CMC_DESC. A 30-character
                    ' name is not shortened and gets an empty title.
                    If Len(StrConv(row("CMC_DESC"), VbStrConv.ProperCase)) > 30 Then
                        row("title") = StrConv(row("CMC_DESC"), VbStrConv.ProperCase)
                        row("CMC_DESC") = Left(StrConv(row("CMC_DESC"), VbStrConv.ProperCase), 27) & "..."
                    Else
                        row("title") = ""
                        row("CMC_DESC") = StrConv(row("CMC_DESC"), VbStrConv.ProperCase)
                    End If

                Next
                rptGeneric1.DataSource = _Dt
                rptGeneric1.DataBind()
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , " & "Exception: " & ex.Message & " " & "Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Returns an empty string for DBNull. The length test is made on the trimmed text, but the cut
    ''' is taken from the untrimmed text. For example, "  abcd" with Len 3 has a trimmed length of
    ''' 4, so it becomes "  a".
    ''' </summary>
    Protected Function TrimString(ByVal obj As Object, ByVal Len As Integer) As String
        If IsDBNull(obj) = True Then Return ""
        If obj.ToString.Trim.Length > Len Then
            Return obj.ToString.Substring(0, Len)
        Else
            Return obj.ToString
        End If
    End Function
    ''' <summary>
    ''' Binds the L1 to L3 generic picker. On zero rows the repeater is left as it was, and the
    ''' SetDatatable script is not registered.
    ''' </summary>
    Private Sub FillGeneric()
        Dim _Dt As DataTable = New DataTable
        Try
            _Dt = New PharmacyStoreBLL().GetGeneric("")
            If _Dt.Rows.Count > 0 Then
                rptGeneric.DataSource = _Dt
                rptGeneric.DataBind()
                _genFun.RunScript(Me, "SetDatatable();", True)
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , " & "Exception: " & ex.Message & " " & "Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Collects the checked generics for L1 to L3, fetches their quotation rows for the date range
    ''' and level, and binds them grouped by item into the two-level selection grid.
    ''' </summary>
    Protected Sub btnShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Dim fromdate, todate As Date
        Dim gencode As String = ""
        Dim genCount As Integer = 0
        ' Both dates are parsed in dd/MM/yyyy. A to-date earlier than the from-date stops the
        ' search, and the generic table script is registered again so the picker still renders as
        ' a table.
        _genFun.ConvertToDate(txtToDate.Text, todate, "dd/MM/yyyy")
        _genFun.ConvertToDate(txtFromDate.Text, fromdate, "dd/MM/yyyy")
        If todate < fromdate Then
            _genFun.RunScript(Me, "ShowError('Warning','To date must be greater than from date')", False)
            _genFun.RunScript(Me, "SetDatatable();", True)

        Else

            ' Builds a SQL-style quoted list from the checked rows. Codes A1 and B'2 give
            ' "'A1','B''2'" after the trailing comma is trimmed, with genCount = 2. Embedded
            ' quotes are doubled.
            For i As Integer = 0 To rptGeneric.Items.Count - 1
                Dim chk As CheckBox
                Dim hid As HtmlInputHidden
                With rptGeneric
                    chk = .Items(i).FindControl("chkRoWSelect")
                    If chk.Checked = True Then
                        hid = .Items(i).FindControl("hdnGenericCode")
                        gencode = gencode & "'" & hid.Value.Replace("'", "''") & "',"
                        genCount = genCount + 1
                    End If
                End With
            Next
            gencode = gencode.TrimEnd(New Char() {","})




            If gencode <> "" Then

                ' The code list and its count are kept in hidden fields so they survive the
                ' postback.
                hdnGenCode.Value = gencode
                hdnGenCount.Value = genCount


                Dim summary As DataTable
                Dim details As DataTable
                Dim dtview() As DataRow
                ' The level code passed here comes from hdnLevelType, which was set on the first
                ' request.
                summary = New PharmacyStoreBLL().GetSelectionProcessLevels(fromdate, todate, hdnLevelType.Value.Trim, genCount, gencode)

                If Not IsNothing(summary) And summary.Rows.Count > 0 Then
                    If summary Is Nothing Then
                        _genFun.RunScript(Me, "ShowError('Info','No records found for these values')", False)
                        _genFun.RunScript(Me, "SetDatatable();", True)
                        Exit Sub
                    Else
                        divGeneric.Visible = False
                        divLevelSelections.Visible = True
                        Dim dataView As New DataView(summary)

                        ' The distinct (mcc_alias, CMC_DESC, CM_CODE) rows become the outer
                        ' repeater's items, one per item code, however many quotation rows each
                        ' has.
                        details = dataView.ToTable(True, "mcc_alias", "CMC_DESC", "CM_CODE")

                        ' Both calls run only for their side effects: they store the rate and
                        ' quantity decimal counts in hidden fields for the client. Their return
                        ' values are discarded.
                        formatRate(DBNull.Value)
                        FormatQty(DBNull.Value)
                        rptSelectionProcessLevel.DataSource = details
                        rptSelectionProcessLevel.DataBind()
                        _genFun.RunScript(Me, "SetDatatableItems();", True)
                        ' For each outer item, the CM_CODE in its hidden field selects the
                        ' matching quotation rows from the full result, and those rows are bound
                        ' to the nested repeater. The outer repeater must be bound first so its
                        ' items and hidden fields exist.
                        For i As Integer = 0 To rptSelectionProcessLevel.Items.Count - 1

                            Dim hidCmCode As HtmlInputHidden

                            Dim rpt As Repeater
                            Dim tcmcode As String

                            hidCmCode = rptSelectionProcessLevel.Items(i).FindControl("hidCMCode")
                            rpt = rptSelectionProcessLevel.Items(i).FindControl("rptSelectionProcessLevelItems")
                            tcmcode = hidCmCode.Value
                            ' Quotes in the code are doubled so the DataTable filter expression
                            ' stays well formed.
                            dtview = summary.Select("CM_CODE='" + tcmcode.Replace("'", "''") + "'")
                            rpt.DataSource = dtview
                            rpt.DataBind()
                        Next


                    End If
                Else
                    _genFun.RunScript(Me, "ShowError('Info','No records found for these values')", False)
                    _genFun.RunScript(Me, "SetDatatable();", True)

                End If

            Else
                _genFun.RunScript(Me, "ShowError('Warning','Please select generic')", False)
                _genFun.RunScript(Me, "SetDatatable();", True)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns from the selection grid to the generic picker and reloads it. The checkboxes ticked
    ''' earlier are not restored.
    ''' </summary>
    Protected Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        divGeneric.Visible = True
        divLevelSelections.Visible = False
        FillGeneric()
        _genFun.RunScript(Me, "SetDatatable();", True)
    End Sub
    ''' <summary>
    ''' Requires each outer item to have at least one nested quotation whose ddlType value is "P".
    ''' The first item without one shows a warning and returns False. With no outer items it returns
    ''' True.
    ''' </summary>
    Protected Function validatetype() As Boolean
        Dim flaglevel4 As Boolean = False
        For i As Integer = 0 To rptSelectionProcessLevel.Items.Count - 1

            Dim rpt As Repeater

            rpt = rptSelectionProcessLevel.Items(i).FindControl("rptSelectionProcessLevelItems")

            For j As Integer = 0 To rpt.Items.Count - 1
                Dim ddltype As DropDownList
                ddltype = rpt.Items(j).FindControl("ddlType")
                If ddltype.SelectedValue = "P" Then
                    flaglevel4 = True
                    Exit For
                End If
            Next
            If flaglevel4 = False Then
                _genFun.RunScript(Me, "ShowError('Warning','Atleast one quotation should be selected as Primary for each item.... ')", False)
                Return False
            End If
            ' The flag is reset so each item is judged only on its own quotations.
            flaglevel4 = False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Within each item's quotations, ticks the one with the lowest unit rate and unticks the rest.
    ''' The header "select all" box is cleared first.
    ''' </summary>
    Protected Sub btnLowest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLowest.Click
        Dim lowp, lpr As Double
        Dim flg As Boolean = False
        lowp = 0
        lpr = 0

        ' The header checkbox is reached through the first child of the repeater's first control,
        ' which relies on the header template being rendered there.
        Dim chkAll As HtmlInputCheckBox = CType(rptSelectionProcessLevel.Controls(0).Controls(0).FindControl("chkAllItems"), HtmlInputCheckBox)
        If chkAll.Checked = True Then
            chkAll.Checked = False
        End If
        For i As Integer = 0 To rptSelectionProcessLevel.Items.Count - 1

            Dim rpt As Repeater

            rpt = rptSelectionProcessLevel.Items(i).FindControl("rptSelectionProcessLevelItems")

            For j As Integer = 0 To rpt.Items.Count - 1

                Dim hd As HtmlInputHidden

                With rpt
                    hd = .Items(j).FindControl("hdnUnitRate")
                    ' CDbl on the hidden rate throws if the value is empty or not numeric, and
                    ' this handler has no Try block.
                    lpr = CDbl(hd.Value)

                    If j = 0 Then
                        lowp = lpr

                        flg = True
                    Else
                        ' Only a strictly lower rate takes over, so on a tie the earlier quotation
                        ' keeps the tick. Worked example: rates 5, 3, 3 tick item 0, then move the
                        ' tick to item 1, and item 2 stays unticked.
                        If lpr < lowp Then
                            lowp = lpr
                            flg = True
                        Else
                            flg = False
                        End If
                    End If
                    If rpt.Items.Count = 1 Then
                        flg = True
                    End If
                    If flg = True Then

                        ' When a new lowest rate is found, every earlier quotation in the same
                        ' item is unticked before the current one is ticked. This leaves exactly
                        ' one tick per item.
                        For a As Integer = 0 To j - 1
                            Dim chk As HtmlInputCheckBox
                            chk = .Items(a).FindControl("chkSelect")
                            chk.Checked = False
                        Next
                        Dim chkadd As HtmlInputCheckBox
                        chkadd = .Items(j).FindControl("chkSelect")
                        chkadd.Checked = True
                    Else


                        Dim chkadd As HtmlInputCheckBox
                        chkadd = .Items(j).FindControl("chkSelect")
                        chkadd.Checked = False

                    End If

                End With
            Next
        Next
    End Sub
    ''' <summary>
    ''' Turns DBNull into an empty string and returns any other value unchanged for binding.
    ''' </summary>
    Protected Function NULLcheck(ByVal objData As Object) As String

        If IsDBNull(objData) = True Then
            Return ""
        Else
            Return objData
        End If
    End Function
    ''' <summary>
    ''' Formats a rate with the hospital's decimal count, read from the first row of
    ''' GetInventorySettingsForHospital on every call. Passing DBNull also stores that count in
    ''' hidHospitalRateRound and returns zero formatted.
    ''' </summary>
    Protected Function formatRate(ByVal Val As Object) As String
        Dim hosrounding As DataTable
        hosrounding = New PharmacyStoreBLL().GetInventorySettingsForHospital
        If (IsDBNull(Val) = True) Then
            hidHospitalRateRound.Value = hosrounding.Rows(0).Item("HON_DECIMAL")
            ' TriState.False turns off digit grouping. With 2 decimals, 1234.5 formats as
            ' "1234.50" and DBNull gives "0.00".
            Return FormatNumber(0, hosrounding.Rows(0).Item("HON_DECIMAL"), , , TriState.False)
        Else
            Return FormatNumber(CDbl(Val), hosrounding.Rows(0).Item("HON_DECIMAL"), , , TriState.False)
        End If
    End Function
    ''' <summary>
    ''' Same pattern as formatRate, but for quantities. The decimal count comes from the store
    ''' parameters for Session("StoreCounter"), and hidHospitalQtyRound is updated on both paths.
    ''' </summary>
    Protected Function FormatQty(ByVal Val As Object) As String

        Dim dgt As Integer
        Dim dtInv As DataTable = (New PharmacyStoreBLL).GetStoreParams(Session("StoreCounter"))
        dgt = dtInv.Rows(0).Item("PSN_GRNQTYDECIMAL")
        If (IsDBNull(Val) = True) Then
            hidHospitalQtyRound.Value = dgt
            Return FormatNumber(0, dgt, , , TriState.False)
        Else
            hidHospitalQtyRound.Value = dgt
            Return FormatNumber(CDbl(Val), dgt, , , TriState.False)
        End If
    End Function
    ''' <summary>
    ''' Builds one DTO for every quotation row in the grid, marking ticked rows as active and the
    ''' others as rejected. It then saves them under the current level and refreshes the view for
    ''' that level.
    ''' </summary>
    Protected Sub btSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.Click
        Dim _PharmacyStoreBLL As New PharmacyStoreBLL
        Dim flag As Integer
        Dim items As New List(Of SelectionProcessLevelsDTO)
        flag = 0
        Try
            With rptSelectionProcessLevel

                For i As Integer = 0 To rptSelectionProcessLevel.Items.Count - 1

                    Dim rpt As Repeater

                    rpt = rptSelectionProcessLevel.Items(i).FindControl("rptSelectionProcessLevelItems")

                    ' Every quotation is sent, not only the ticked ones, so unticked rows are
                    ' saved explicitly as rejected. Remarks and the selection type are captured in
                    ' both cases.
                    For j As Integer = 0 To rpt.Items.Count - 1
                        Dim line As New SelectionProcessLevelsDTO
                        Dim hdnItemQucSlNo As HtmlInputHidden
                        Dim hdnItemItcSlNo As HtmlInputHidden
                        hdnItemQucSlNo = rpt.Items(j).FindControl("hdnQucSlNo")
                        line.QucSlNo = hdnItemQucSlNo.Value

                        hdnItemItcSlNo = rpt.Items(j).FindControl("hdnItcSlNo")
                        line.ItcSlNo = hdnItemItcSlNo.Value


                        Dim chkSelect As HtmlInputCheckBox
                        chkSelect = rpt.Items(j).FindControl("chkSelect")
                        If chkSelect.Checked = True Then
                            flag = flag + 1
                            line.QucActive = "Y"
                            line.QucRejucted = "N"

                            Dim txtremarks As HtmlInputText
                            txtremarks = rpt.Items(j).FindControl("txtRemarks")
                            line.QucRemarks = txtremarks.Value
                            Dim ddltype As DropDownList
                            ddltype = rpt.Items(j).FindControl("ddlType")
                            line.QucItemseltype = ddltype.SelectedValue

                        Else
                            line.QucActive = "N"
                            line.QucRejucted = "Y"

                            Dim txtremarks As HtmlInputText
                            txtremarks = rpt.Items(j).FindControl("txtRemarks")
                            line.QucRemarks = txtremarks.Value
                            Dim ddltype As DropDownList
                            ddltype = rpt.Items(j).FindControl("ddlType")
                            line.QucItemseltype = ddltype.SelectedValue

                        End If
                        items.Add(line)


                    Next
                    ' flag counts the ticked quotations in the current item. If any item has none,
                    ' the method warns and exits before saving, and all DTOs built so far are
                    ' dropped.
                    If flag = 0 Then
                        _genFun.RunScript(Me, "ShowError('Warning','Atleast one quotation should be selected for each item')", False)
                        Exit Sub
                    Else
                        flag = 0
                    End If

                Next


            End With
            ' The L4 path is chosen from the query string, while the level passed to the save
            ' comes from hdnLevelType. Only L4 also enforces the "Primary" type check.
            If Request("lvl") = "L4" Then

                Call validatetype()
                If validatetype() Then
                    Dim message1
                    message1 = New PharmacyStoreBLL().SaveSelectionProcessLevels(items, Session("UserCode"), hdnLevelType.Value.Trim)
                    ' The save result is treated as a success or failure flag when it is Boolean.
                    ' Any other result is shown to the user as the warning text.
                    If (TypeOf (message1) Is Boolean) Then

                        If message1 Then
                            _genFun.RunScript(Me, "ShowError('Info','Data Saved Successfully')", False)
                            divLevelSelections.Visible = False
                            ' After an L4 save, both L4 lists are reloaded and the two select-all
                            ' boxes are cleared so the next selection starts fresh.
                            FillCategory()
                            FillGeneric1()
                            SummaryDiv.Visible = True
                            If chkSelectAllGeneric1.Checked = True Then
                                chkSelectAllGeneric1.Checked = False
                            End If
                            If chkSelectAll1.Checked = True Then
                                chkSelectAll1.Checked = False
                            End If

                        Else
                            _genFun.RunScript(Me, "ShowError('Error','There is an Error')", False)
                        End If

                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','" & message1 & "')", False)
                    End If
                Else
                    Exit Sub
                End If
            Else
                Dim message1
                message1 = New PharmacyStoreBLL().SaveSelectionProcessLevels(items, Session("UserCode"), hdnLevelType.Value.Trim)
                If (TypeOf (message1) Is Boolean) Then
                    If message1 Then
                        _genFun.RunScript(Me, "ShowError('Info','Data Saved Successfully')", False)
                        ' For L1 to L3, a successful save returns to the generic picker and
                        ' reloads it.
                        divGeneric.Visible = True
                        divLevelSelections.Visible = False

                        FillGeneric()

                    Else
                        _genFun.RunScript(Me, "ShowError('Error','There is an Error')", False)
                    End If

                Else
                    _genFun.RunScript(Me, "ShowError('Warning','" & message1 & "')", False)
                End If

            End If

        Catch ex As Exception
            ' Save errors are logged and reported to the user as a generic error message.
            Dim _genFun As New GenFunction
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , " & "Exception: " & ex.Message & " " & "Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','There is an Error')", False)
        End Try
    End Sub
    ''' <summary>
    ''' The L4 counterpart of btnShow. It checks the date range and that at least one category is
    ''' ticked, counts the ticked generics, and binds the same two-level selection grid from
    ''' GetLevel4sel.
    ''' </summary>
    Protected Sub btnselect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnselect.Click
        Dim gencount As Integer = 0
        Dim catcount As Integer = 0
        Dim dtCategory As New DataTable
        Dim Blnselectedallcategory As Boolean = False
        Try

            Dim fromdate, todate As Date
            _genFun.ConvertToDate(txtFrom.Text, fromdate, "dd/MM/yyyy")
            _genFun.ConvertToDate(txtTo.Text, todate, "dd/MM/yyyy")
            If todate < fromdate Then
                _genFun.RunScript(Me, "ShowError('Warning','To date must be greater than from date')", False)
                Exit Sub
            End If
            With rptCategory

                ' The loop stops at the first ticked category, so the flag is True exactly when at
                ' least one category is ticked.
                For i As Integer = 0 To rptCategory.Items.Count - 1

                    Dim chk As CheckBox
                    chk = rptCategory.Items(i).FindControl("chkRoWSelect")
                    If chk.Checked = True Then

                        Blnselectedallcategory = True
                        Exit For

                    Else
                        Blnselectedallcategory = False
                    End If

                Next
            End With

            If Blnselectedallcategory Then

                With rptGeneric1

                    ' Only the number of ticked generics is taken from the grid. This count
                    ' becomes catcount.
                    For j As Integer = 0 To rptGeneric1.Items.Count - 1

                        Dim chkGeneric As CheckBox
                        chkGeneric = rptGeneric1.Items(j).FindControl("chkRoWSelectGeneric")
                        If chkGeneric.Checked = True Then

                            gencount = gencount + 1

                        End If


                    Next
                    catcount = gencount
                End With


                ' The generic and category code lists are read from hdnGencode1 and hdnCatcode,
                ' which this method does not fill.
                dtCategory = New PharmacyStoreBLL().GetLevel4sel(catcount, hdnGencode1.Value, hdnCatcode.Value, fromdate, todate)
                If Not IsNothing(dtCategory) And dtCategory.Rows.Count > 0 Then
                    If dtCategory Is Nothing Then
                        _genFun.RunScript(Me, "ShowError('Info','No records found for these values')", False)

                        Exit Sub
                    Else
                        divGeneric.Visible = False
                        divLevelSelections.Visible = True
                        SummaryDiv.Visible = False
                        Dim dataView As New DataView(dtCategory)
                        Dim dtDetail As DataTable
                        ' Grouping and nested binding follow the same scheme as btnShow: one outer
                        ' row per distinct item, then that item's quotation rows filtered by
                        ' CM_CODE.
                        dtDetail = dataView.ToTable(True, "mcc_alias", "CMC_DESC", "CM_CODE")
                        formatRate(DBNull.Value)
                        FormatQty(DBNull.Value)
                        rptSelectionProcessLevel.DataSource = dtDetail
                        rptSelectionProcessLevel.DataBind()

                        For i As Integer = 0 To rptSelectionProcessLevel.Items.Count - 1

                            Dim hidCmCode As HtmlInputHidden

                            Dim rpt As Repeater
                            Dim tcmcode As String
                            Dim dtview() As DataRow
                            hidCmCode = rptSelectionProcessLevel.Items(i).FindControl("hidCMCode")
                            rpt = rptSelectionProcessLevel.Items(i).FindControl("rptSelectionProcessLevelItems")
                            tcmcode = hidCmCode.Value
                            dtview = dtCategory.Select("CM_CODE='" + tcmcode.Replace("'", "''") + "'")
                            rpt.DataSource = dtview
                            rpt.DataBind()
                        Next

                    End If
                Else
                    _genFun.RunScript(Me, "ShowError('Info','No records found for these values')", False)
                    _genFun.RunScript(Me, "SetDatatable();", True)

                End If

            Else

                _genFun.RunScript(Me, "ShowError('Warning','Please select atleast one category')", False)

            End If
            ' Both L4 table scripts are registered again on every path that reaches this point, so
            ' the category and generic grids keep their client-side table behaviour after the
            ' postback.
            _genFun.RunScript(Me, "SetDatatableCategory();", True)
            _genFun.RunScript(Me, "SetDatatableGeneric();", True)

        Catch ex As Exception
            Dim _genFun As New GenFunction
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , " & "Exception: " & ex.Message & " " & "Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
