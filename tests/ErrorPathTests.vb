Imports System.IO

''' <summary>
''' The page's error paths: the messages of Show, OK and Save, Save's refusals
''' (also of a line it cannot read), and an exception that is logged while the page still answers.
''' </summary>
Public Class ErrorPathTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so LoadData runs before every test here.
    ''' </summary>
    Public Sub New()
        PageClient.LoadData()
    End Sub

    ''' <summary>
    ''' Levels One to Three name their date fields txtFromDate and txtToDate, while Level Four names
    ''' them txtFrom and txtTo; this helper hides that difference.
    ''' </summary>
    Private Shared Function Open(ByVal level As String, ByVal fromDate As String, ByVal toDate As String) As PageClient
        Dim page As PageClient = PageClient.Open(level)
        page.SetField(If(level = "L4", "txtFrom", "txtFromDate"), fromDate)
        page.SetField(If(level = "L4", "txtTo", "txtToDate"), toDate)
        Return page
    End Function

    <Fact>
    Public Sub ShowWarnsOfDatesNoGenericAndNoLines()
        ' A generic is ticked, so only the reversed dates are wrong and the date warning is the
        ' one message.
        Dim page As PageClient = Open("L1", "31/03/2026", "01/03/2026")
        page.SetField(page.Row("hdnGenericCode", "G1") & "chkRoWSelect", "on")
        page.Click("btnShow")
        Assert.Equal({"Warning: To date must be greater than from date"}, page.Messages())

        page = Open("L1", "01/03/2026", "31/03/2026")
        page.Click("btnShow")
        Assert.Equal({"Warning: Please select generic"}, page.Messages())

        ' G4 has no quotation lines in the range, so the page reports no records and stays on the
        ' generic list.
        page = Open("L1", "01/03/2026", "31/03/2026")
        page.SetField(page.Row("hdnGenericCode", "G4") & "chkRoWSelect", "on")
        page.Click("btnShow")
        Assert.Equal({"Info: No records found for these values"}, page.Messages())
        Assert.Contains("id=""divGeneric""", page.Html)
    End Sub

    <Fact>
    Public Sub OkWarnsOfDatesNoCategoryAndNoLines()
        Dim page As PageClient = Open("L4", "31/03/2026", "01/03/2026")
        page.SetField(page.Row("hdnCatCode", "AB") & "chkRoWSelect", "on")
        page.Click("btnselect")
        Assert.Equal({"Warning: To date must be greater than from date"}, page.Messages())

        page = Open("L4", "01/03/2026", "31/03/2026")
        page.Click("btnselect")
        Assert.Equal({"Warning: Please select atleast one category"}, page.Messages())

        page = Open("L4", "01/03/2026", "31/03/2026")
        page.SetField(page.Row("hdnCatCode", "AB") & "chkRoWSelect", "on")
        ' At Level Four the page's script fills hdnCatcode in the browser, so here it is set by
        ' hand for the ticked category to reach the server.
        page.SetField("hdnCatcode", "'AB'")
        page.Click("btnselect")
        Assert.Equal({"Info: No records found for these values"}, page.Messages())
    End Sub

    <Fact>
    Public Sub SaveRefusesAGenericWithoutATickedLineOrALineItCannotSave()
        Dim page As PageClient = Open("L1", "01/03/2026", "31/03/2026")
        page.SetField(page.Row("hdnGenericCode", "G1") & "chkRoWSelect", "on")
        page.SetField(page.Row("hdnGenericCode", "G2") & "chkRoWSelect", "on")
        page.Click("btnShow")
        page.SetField(page.Line(3, 201) & "chkSelect", "on")
        page.Click("btSave")
        Assert.Equal({"Warning: Atleast one quotation should be selected for each item"}, page.Messages())
        Assert.Equal(5, page.Lines().Length)

        page.SetField(page.Line(2, 101) & "chkSelect", "on")
        ' The hidden quotation number now names no quotation line, so the insert copies no row,
        ' the transaction is rolled back, and the page reports an error.
        page.SetField(page.Line(1, 101) & "hdnQucSlNo", "99")
        page.Click("btSave")
        Assert.Equal({"Error: There is an Error"}, page.Messages())
        ' A quotation number that is not a number is refused with the same error.
        page.SetField(page.Line(2, 101) & "hdnQucSlNo", "x")
        page.Click("btSave")
        Assert.Equal({"Error: There is an Error"}, page.Messages())
        page = Open("L1", "01/03/2026", "31/03/2026")
        page.SetField(page.Row("hdnGenericCode", "G1") & "chkRoWSelect", "on")
        page.Click("btnShow")
        ' G1's three lines still wait for Level One, so neither refused save left anything stored.
        Assert.Equal({"2/101", "2/102", "1/101"}, page.Lines())
    End Sub

    <Fact>
    Public Sub SaveAtLevelFourWantsAPrimaryAndRemarksTheDatabaseTakes()
        ' Only item 301 is carried through Levels One to Three, so Level Four shows that single
        ' line.
        PageClient.KeepThroughLevelThree("itc_slno = 301")
        Dim page As PageClient = Open("L4", "01/03/2026", "31/03/2026")
        page.SetField(page.Row("hdnCatCode", "AB") & "chkRoWSelect", "on")
        page.SetField("hdnCatcode", "'AB'")
        page.Click("btnselect")
        page.SetField(page.Line(3, 301) & "chkSelect", "on")
        page.SetField(page.Line(3, 301) & "ddlType", "S")
        page.Click("btSave")
        ' Distinct folds repeats of the warning into one; a line marked only Secondary is refused.
        Assert.Equal({"Warning: Atleast one quotation should be selected as Primary for each item.... "}, page.Messages().Distinct())

        page.SetField(page.Line(3, 301) & "ddlType", "P")
        ' This is 41 characters, one more than the remarks column takes; the database's own
        ' message comes back as a warning and the line stays unsaved.
        page.SetField(page.Line(3, 301) & "txtRemarks", New String("x"c, 41))
        page.Click("btSave")
        Assert.Equal({"Warning: value too long for type character varying(40)"}, page.Messages())
        Assert.Equal({"3/301"}, page.Lines())
    End Sub

    <Fact>
    Public Sub AnExceptionIsLoggedAndThePageStillAnswers()
        ' The log is read from the site's App_Data folder, two levels up from the test assembly;
        ' only the text appended after the length taken here is checked.
        Dim log As String = Path.Combine(Path.GetDirectoryName(GetType(ErrorPathTests).Assembly.Location), "..", "..", "src", "App_Data", "Log", "ErrorLog.txt")
        Dim before As Long = If(File.Exists(log), New FileInfo(log).Length, 0)
        ' Renaming the generic table makes the page's generic query fail; the Finally block puts
        ' the name back so later tests find the table.
        PageClient.Execute("ALTER TABLE generic RENAME TO generic_away")
        Try
            Dim page As PageClient = PageClient.Open("L2")
            Assert.Equal(Net.HttpStatusCode.OK, page.Status)
            Assert.Contains(">Selection Process - Level Two<", page.Html)
            Assert.DoesNotContain("hdnGenericCode", page.Html)
        Finally
            PageClient.Execute("ALTER TABLE generic_away RENAME TO generic")
        End Try
        Dim entry As String = File.ReadAllText(log).Substring(CInt(before))
        Assert.Contains("Method : FillGeneric , Exception: ", entry)
        Assert.Contains("Exception Path : /PharmacyStore/LevelSelection.aspx?lvl=L2", entry)
        Assert.Contains("relation ""generic"" does not exist", entry)
    End Sub

End Class
