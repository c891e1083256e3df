Imports System.Globalization

''' <summary>
''' One test for each thing the page does, through the page in its host.
''' </summary>
Public Class LevelSelectionTests

    ''' <summary>
    ''' The range that Show and LevelFour enter, as dd/MM/yyyy; the loaded quotation lines fall
    ''' inside it.
    ''' </summary>
    Private Const FromDate As String = "01/03/2026"
    Private Const ToDate As String = "31/03/2026"

    Public Sub New()
        PageClient.LoadData()
    End Sub

    ''' <summary>Opens the level, ticks the generics and shows their lines for March 2026.</summary>
    Private Shared Function Show(ByVal level As String, ByVal ParamArray generics() As String) As PageClient
        ' Row finds a grid row by its hidden generic code and gives that row's field-name prefix,
        ' so ticking a generic means setting the row's chkRoWSelect to on.
        Dim page As PageClient = PageClient.Open(level)
        For Each code As String In generics
            page.SetField(page.Row("hdnGenericCode", code) & "chkRoWSelect", "on")
        Next
        page.SetField("txtFromDate", FromDate)
        page.SetField("txtToDate", ToDate)
        page.Click("btnShow")
        Return page
    End Function

    ''' <summary>Ticks the lines to keep, clears the others, and saves.</summary>
    Private Shared Sub Save(ByVal page As PageClient, ByVal ParamArray kept() As String)
        ' Lines gives each shown line as quotation/item; every box is set explicitly, so a tick
        ' left from an earlier step cannot be saved by accident.
        For Each shown As String In page.Lines()
            Dim ids As String() = shown.Split("/"c)
            Dim box As String = page.Line(CInt(ids(0)), CInt(ids(1))) & "chkSelect"
            If kept.Contains(shown) Then page.SetField(box, "on") Else page.Untick(box)
        Next
        page.Click("btSave")
    End Sub

    <Fact>
    Public Sub OpenLevelsOneToThree()
        ' The date fields open on today's date, written with the invariant culture as dd/MM/yyyy,
        ' like GenFunction.GetDateString.
        Dim today As String = Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        Dim levels As String() = {"One", "Two", "Three"}
        For i As Integer = 0 To 2
            Dim page As PageClient = PageClient.Open("L" & (i + 1))
            Assert.Contains(">Selection Process - Level " & levels(i) & "<", page.Html)
            Assert.True(page.IsWellFormed())
            ' G4 is listed even though it has no quotation lines, so the generic list does not
            ' depend on lines.
            Assert.Contains("name=""" & page.Row("hdnGenericCode", "G4") & "chkRoWSelect""", page.Html)
            Assert.Contains("title='AMOXICILLIN AND CLAVULANIC ACID COMBINATION'", page.Html)
            Assert.Equal(today, page.Field("txtFromDate"))
            Assert.Equal(today, page.Field("txtToDate"))
            Assert.Contains("DateFunction();", page.Html)
            Assert.Contains("SetDatatable();", page.Html)
        Next
    End Sub

    <Fact>
    Public Sub OpenLevelFour()
        Dim page As PageClient = PageClient.Open("L4")
        Assert.Contains(">Selection Process - Level Four<", page.Html)
        Assert.True(page.IsWellFormed())
        Assert.Contains("<tr data-gencode='G1'>", page.Html)
        ' A short description gets an almost blank title, while a long one is cut with an ellipsis
        ' and keeps its full text in the title.
        Assert.Contains("<td title=' ' style=""width: 10%;"">" & vbCrLf & "                                            Amoxicillin", page.Html)
        Assert.Contains("<td title=' Amoxicillin And Clavulanic Acid Combination' style=""width: 10%;"">" & vbCrLf & "                                            Amoxicillin And Clavulanic ...", page.Html)
        Assert.Contains("<tr data-catcode='AB'>", page.Html)
        Assert.Contains("Anti Biotics", page.Html)
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), page.Field("txtFrom"))
        Assert.Contains("SetDatatableGeneric();", page.Html)
        Assert.Contains("SetDatatableCategory();", page.Html)
        Assert.DoesNotContain("id=""divGeneric""", page.Html)
    End Sub

    <Fact>
    Public Sub ShowGivesTheLinesWaitingForTheLevel()
        Dim page As PageClient = Show("L1", "G1", "G2")
        ' Lines sort by category description, then generic description, then net unit cost, so
        ' G2's two lines come first and G1's three follow, cheapest first.
        Assert.Equal({"3/201", "1/201", "2/101", "2/102", "1/101"}, page.Lines())
        Assert.Contains("Category:" & vbCrLf & "                                            ANTIB", page.Html)
        Assert.Contains("Generic:" & vbCrLf & "                                            AMOXICILLIN", page.Html)
        Assert.Contains("SetDatatableItems();", page.Html)
        Assert.True(page.IsWellFormed())
        ' Line 1/101 from supplier S1: 10.26 units at 12.5, no tax, with the S badge shown.
        Dim start As Integer = page.Html.IndexOf("name=""" & page.Line(1, 101) & "hdnQucSlNo""")
        Dim line As String = page.Html.Substring(start, page.Html.IndexOf("</table>", start) - start)
        Assert.Contains(">CITY DRUG HOUSE</span>", line)
        Assert.Contains("class=""Supplier Legend LGShadow"" style='display:block", line)
        ' Quantities show with the store's quantity decimals, so 10.26 appears as 10.3.
        Assert.Contains(">10.3</span>", line)
        Assert.Contains(">12.50</span>", line)
        ' Line 2/101 from manufacturer M2: rate 12 less 10 %, plus 5 % tax, over 100 + 10 free.
        Assert.Contains(">10.31</span>", page.Html)
        Assert.StartsWith("10.309", page.Field(page.Line(2, 101) & "hdnUnitRate"))
        Assert.Contains(">SUN PHARMA</span>", page.Html)
        Assert.Contains(">GST 5</span>", page.Html)
    End Sub

    <Fact>
    Public Sub SelectLowestTicksTheLowestNetUnitRateOfEachGeneric()
        Dim page As PageClient = Show("L1", "G1", "G2")
        page.SetField(page.Line(1, 101) & "chkSelect", "on")
        page.Click("btnLowest")
        Assert.Equal({"3/201", "2/101"}, page.Lines(tickedOnly:=True))
    End Sub

    <Fact>
    Public Sub SaveKeepsTheTickedLinesForTheNextLevel()
        Dim page As PageClient = Show("L1", "G1", "G2")
        Save(page, "2/101", "1/101", "3/201")
        Assert.Contains("Info: Data Saved Successfully", page.Messages())
        Assert.Contains("id=""divGeneric""", page.Html)
        Assert.Empty(page.Lines())
        Assert.Empty(Show("L1", "G1", "G2").Lines())
        page = Show("L2", "G1", "G2")
        ' Level Two shows only the lines Level One kept active, in the same cost order.
        Assert.Equal({"3/201", "2/101", "1/101"}, page.Lines())
        Save(page, "3/201", "2/101")
        Assert.Equal({"3/201", "2/101"}, Show("L3", "G1", "G2").Lines())
    End Sub

    <Fact>
    Public Sub BackReturnsToTheGenericList()
        Dim page As PageClient = Show("L1", "G1")
        Assert.Contains("id=""divLevelSelections""", page.Html)
        ' Back leaves the lines, shows the generic list again, and registers its table script
        ' anew.
        page.Click("btnBack")
        Assert.Contains("id=""divGeneric""", page.Html)
        Assert.DoesNotContain("id=""divLevelSelections""", page.Html)
        Assert.Contains("SetDatatable();", page.Html)
    End Sub

    ''' <summary>Keeps every March line through Levels One to Three.</summary>
    Private Shared Sub PassLevelsOneToThree()
        For Each level As String In {"L1", "L2", "L3"}
            Dim page As PageClient = Show(level, "G1", "G2", "G3")
            ' Passing the shown lines as kept ticks every one, so all lines of G1 to G3 reach
            ' Level Four.
            Save(page, page.Lines())
        Next
    End Sub

    ''' <summary>
    ''' Opens Level Four, ticks the generics and categories, and clicks OK with their codes in
    ''' hdnGencode1 and hdnCatcode, as the page's script puts them there.
    ''' </summary>
    Private Shared Function LevelFour(ByVal generics As String(), ByVal categories As String()) As PageClient
        Dim page As PageClient = PageClient.Open("L4")
        page.SetField("txtFrom", FromDate)
        page.SetField("txtTo", ToDate)
        For Each code As String In generics
            page.SetField(page.Row("hdnCatCode", code) & "chkRoWSelectGeneric", "on")
        Next
        For Each code As String In categories
            page.SetField(page.Row("hdnCatCode", code) & "chkRoWSelect", "on")
        Next
        ' The codes go over quoted and comma-joined, as CodesParameter parses them: G3 and G2
        ' become 'G3','G2', and no generics give an empty field.
        page.SetField("hdnGencode1", String.Join(",", generics.Select(Function(c) "'" & c & "'")))
        page.SetField("hdnCatcode", String.Join(",", categories.Select(Function(c) "'" & c & "'")))
        page.Click("btnselect")
        Return page
    End Function

    <Fact>
    Public Sub OkGivesTheLinesOfTheTickedCategoriesAndGenerics()
        PassLevelsOneToThree()
        Assert.Equal({"2/101", "2/102", "1/101", "3/301"}, LevelFour({}, {"AB"}).Lines())
        Assert.Equal({"3/201", "1/201", "2/101", "2/102", "1/101", "3/301"}, LevelFour({}, {"AB", "AN"}).Lines())
        Dim page As PageClient = LevelFour({"G3", "G2"}, {"AB"})
        Assert.Equal({"3/301"}, page.Lines())
        Assert.Contains("Remarks:", page.Html)
        Assert.True(page.IsWellFormed())
        ' Level Four adds remarks and a selection type per line, Primary or Secondary.
        Assert.Contains("<option value=""S"">Secondary</option>", page.Html)
    End Sub

    <Fact>
    Public Sub SaveAtLevelFourStoresRemarksAndSelectionType()
        PassLevelsOneToThree()
        Dim page As PageClient = LevelFour({}, {"AB"})
        page.SetField(page.Line(2, 101) & "txtRemarks", "best rate")
        page.SetField(page.Line(2, 102) & "ddlType", "S")
        page.SetField(page.Line(3, 301) & "txtRemarks", "only one")
        page.SetField("chkSelectAllGeneric1", "on")
        Save(page, "2/101", "2/102", "3/301")
        Assert.Contains("Info: Data Saved Successfully", page.Messages())
        Assert.Contains("<tr data-catcode='AB'>", page.Html)
        Assert.Contains("<tr data-gencode='G1'>", page.Html)
        ' After the save the page is back on the category and generic lists, with neither
        ' select-all box carried over.
        Assert.Null(page.Field("chkSelectAllGeneric1"))
        Assert.Null(page.Field("chkSelectAll1"))
        ' Every AB line now has a Level Four row, ticked or not, so none of them waits any longer.
        Assert.Empty(LevelFour({}, {"AB"}).Lines())
        Using con As New Npgsql.NpgsqlConnection(PageClient.ConnectionString)
            con.Open()
            Dim saved As New List(Of String)
            Using reader = New Npgsql.NpgsqlCommand("SELECT quc_slno || '/' || itc_slno || ' ' || quc_active || quc_rejucted || quc_itemseltype || ' ' || quc_remarks || ' ' || quc_user FROM selection_level WHERE quc_level = 'L4' ORDER BY 1", con).ExecuteReader()
                While reader.Read()
                    saved.Add(reader.GetString(0))
                End While
            End Using
            ' Each row reads the active, rejected and type letters, then remarks and user; an
            ' unticked line still gets type P, and empty remarks leave two spaces.
            Assert.Equal({"1/101 NYP  U1", "2/101 YNP best rate U1", "2/102 YNS  U1", "3/301 YNP only one U1"}, saved)
        End Using
    End Sub

    <Fact>
    Public Sub SignInGateSendsToTheSignInAndBack()
        Dim page As New PageClient
        ' With False the 302 itself comes back, so its status and Location can be checked.
        page.Send(PageClient.Site & "/PharmacyStore/LevelSelection.aspx?lvl=L2", Nothing, False)
        Assert.Equal(Net.HttpStatusCode.Found, page.Status)
        Assert.StartsWith("/SignIn.aspx?ReturnUrl=", page.Location)
        Dim signIn As String = PageClient.Site & page.Location
        page.Send(signIn, Nothing)
        Assert.Contains("name=""UserCode""", page.Html)
        ' Giving a user code fills the session and returns to Level Two, which now opens.
        page.Send(signIn & "&UserCode=U7&StoreCounter=1", Nothing)
        Assert.Contains(">Selection Process - Level Two<", page.Html)
    End Sub

End Class
