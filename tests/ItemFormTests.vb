''' <summary>What the Chart of Items does, one test each, then the rules it rests on.</summary>
Public Class ItemFormTests
    Inherits FormHelpers

    ''' <summary>
    ''' Always reads the untagged icitems table, whatever sYearTag holds; Rows(0) throws when no row
    ''' has the code, which fails the calling test at that point.
    ''' </summary>
    Function Row(ByVal code As Integer) As DataRow
        Return Sql("select * from icitems where itemcode=@p0", code).Rows(0)
    End Function

    ''' <summary>
    ''' The date and hour of now in the pattern the form stores, so a saved entrdttm or updtdttm
    ''' matches it as a prefix while the hour has not changed.
    ''' </summary>
    Function Stamp() As String
        Return Format(Now, "yyyy/MM/dd HH:")
    End Function

    <Fact>
    Sub OpenShowsTitleListsAndFirst50Items()
        ' 55 items, five more than the grid shows on opening, so the check below proves the list
        ' stops at the 50 lowest codes.
        For code As Integer = 1 To 55
            AddItem(code, "ITEM " & code)
        Next
        Open()
        ' The title ends with the file version of GARVEBEX.dll in sComponentPath, read here the
        ' same way so the test fixes no number.
        Dim version As String = FileVersionInfo.GetVersionInfo(Path.Combine(DLLModule.sComponentPath, "GARVEBEX.dll")).FileVersion
        Assert.Equal("Chart of Items @ Test Company (tester) Ver. " + version, f.Text)
        Assert.NotEmpty(version)
        Assert.Equal({"FINISHED GOODS", "PCS"}, {C("ctrldesc").Text, C("pkngunit").Text})
        ' Counts of the live rows of the control, category, unit and brand tables, which the
        ' helper's constructor has made uncancelled.
        Assert.Equal({2, 2, 3, 2}, {C("ctrldesc").Items.Count, C("catedesc").Items.Count, C("pkngunit").Items.Count, C("branddesc").Items.Count})
        Assert.Equal(Enumerable.Range(1, 50).Select(Function(i) CLng(i)), GridCodes())
        Assert.Equal({"itemcode", "itemdesc", "catedesc", "branddesc", "itemexpiry"}, Grid().Table.Columns.Cast(Of DataColumn).Select(Function(col) col.ColumnName))
        Assert.True(C("itemdesc").ReadOnly)
        Assert.True(C("cmdNew").Enabled)
        Assert.False(C("cmdEdt").Enabled)
    End Sub

    <Fact>
    Sub SearchFiltersOnEachKeystrokeAndFindNowRequeries()
        For code As Integer = 1 To 60
            ' Item 13 alone is a PEN under the default control, item 3 alone has category 2 and
            ' item 4 alone brand 2; item 61 has control 02.
            AddItem(code, If(code = 13, "RED PEN", "ITEM " & code), cate:=If(code = 3, 2, 1), brand:=If(code = 4, 2, 1))
        Next
        AddItem(61, "BLUE PEN", ctrl:="02")
        Open()
        C("FindStr").Text = "pen"
        ' Matching ignores case, and BLUE PEN does not show because its control is not the
        ' selected one.
        Assert.Equal({13L}, GridCodes())
        C("FindStr").Text = ""
        ' Clearing the text shows all 60 items of the control, not only the first 50 shown on
        ' opening.
        Assert.Equal(60, GridCodes().Count)
        C("finditem").Text = "3"
        ' The code search is exact: 13, 23 and 30 to 39 do not match 3.
        Assert.Equal({3L}, GridCodes())
        C("finditem").Text = ""
        ' Brand and category searches match part of the description, so MPORT finds IMPORTED and
        ' STATION finds STATIONERY.
        C("findbrand").Text = "MPORT"
        Assert.Equal({4L}, GridCodes())
        C("findbrand").Text = ""
        C("findcategory").Text = "STATION"
        Assert.Equal({3L}, GridCodes())
        C("findcategory").Text = ""
        Pick("ctrldesc", "RAW MATERIAL")
        ' Choosing another control only changes the grid once Find_Now queries again.
        Click("Find_Now")
        Assert.Equal({61L}, GridCodes())
    End Sub

    <Fact>
    Sub DoubleClickLoadsTheStoredItem()
        AddItem(7, "STAPLER", cate:=2, brand:=2)
        ' Every shown field gets a value other than its default, so a field the load skips shows
        ' up as a mismatch.
        Sql("update icitems set saleprice=@p0,purcprice=@p1,staxpct=@p2,minstock=@p3,maxstock=@p4,reordlevel=@p5,pkngunit=@p6,expirable=1,inactive=1,inactuser=@p7,inactdttm=@p8 where itemcode=7", 12.5, 10, 5, 1, 9, 3, "KG", "ann", "x")
        Open()
        Load(7)
        ' Category 2 and brand 2 come back as their descriptions, and 12.5 and 10 show without
        ' trailing zeros.
        Dim expected As String() = {"7", "STAPLER", "12.5", "10", "5", "1", "9", "3", "KG", "STATIONERY", "IMPORTED", "ann", "x"}
        Dim names As String() = {"itemcode", "itemdesc", "saleprice", "purcprice", "staxpct", "minstock", "maxstock", "reordlevel", "pkngunit", "catedesc", "branddesc", "inactuser", "inactdttm"}
        Assert.Equal(expected, names.Select(Function(n) CStr(C(n).Text)))
        Assert.True(C("expirable").Checked And C("Inactive").Checked)
        Assert.True(C("cmdEdt").Enabled)
    End Sub

    <Fact>
    Sub NewItemGetsNextNumberAndIsInserted()
        AddItem(41, "OLD ITEM")
        Open()
        ' The next code is the highest code plus one: 41 gives 42.
        Click("cmdNew")
        C("itemdesc").Text = "NEW ITEM"
        C("saleprice").Text = "2.5"
        Pick("catedesc", "STATIONERY")
        Pick("branddesc", "LOCAL")
        Click("cmdSav")
        Assert.Empty(Messages)
        Dim r As DataRow = Row(42)
        ' Control 01 and unit PCS come from the combos' default selections; category STATIONERY
        ' and brand LOCAL are stored both as code (2, 1) and as description.
        Assert.Equal({"NEW ITEM", "01", "2", "STATIONERY", "1", "LOCAL", "PCS", "2.5", "tester", "tester", "0"},
                     {r("itemdesc"), r("ctrlcode"), r("catecode"), r("catedesc"), r("brandcode"), r("branddesc"), r("pkngunit"), r("saleprice"), r("entruser"), r("updtuser"), r("iscancel")}.Select(Function(v) CStr(v)))
        Assert.StartsWith(Stamp(), r("entrdttm"))
        Assert.True(C("itemdesc").ReadOnly)
        Assert.Equal({41L, 42L}, GridCodes())
        ' With a year tag, the next code comes from the tagged table.
        UseYearTag("2024")
        ' The tagged table starts empty, so with 50 in it the new item gets 51, and the grid lists
        ' the tagged table rather than 41 and 42.
        AddItem(50, "TAGGED ITEM", table:="icitems2024")
        Open()
        Click("cmdNew")
        C("itemdesc").Text = "NEXT YEAR ITEM"
        Pick("catedesc", "GENERAL")
        Pick("branddesc", "LOCAL")
        Click("cmdSav")
        Assert.Equal({50L, 51L}, GridCodes())
    End Sub

    <Fact>
    Sub EditUpdatesTheSameRow()
        AddItem(5, "OLD NAME")
        Open()
        Load(5)
        Click("cmdEdt")
        C("itemdesc").Text = "NEW NAME"
        Click("cmdSav")
        ' Still one row: saving an edited item updates it instead of adding another.
        Assert.Equal(1, Sql("select * from icitems").Rows.Count)
        Assert.Equal({"NEW NAME", "tester"}, {Row(5)("itemdesc"), Row(5)("updtuser")})
        Assert.StartsWith(Stamp(), Row(5)("updtdttm"))
        Assert.Equal("NEW NAME", Grid()(0)("itemdesc"))
        ' With a year tag, an item that only the tagged table holds is updated, not inserted again.
        UseYearTag("2024")
        ' Item 6 exists only in icitems2024; the single RENAMED row below shows the save found and
        ' updated it there.
        AddItem(6, "TAGGED NAME", table:="icitems2024")
        Open()
        Load(6)
        Click("cmdEdt")
        C("itemdesc").Text = "RENAMED"
        Click("cmdSav")
        Assert.Equal({"RENAMED"}, Sql("select itemdesc from icitems2024").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Sub

    <Fact>
    Sub SaveWarnsOneMissingFieldAtATime()
        Open()
        Click("cmdNew")
        ' Each save stops at the first empty field with one message, answered OK; filling that
        ' field moves the next save on: description, then category, then brand.
        Click("cmdSav", "OK")
        C("itemdesc").Text = "ITEM"
        Click("cmdSav", "OK")
        Pick("catedesc", "GENERAL")
        Click("cmdSav", "OK")
        Assert.Equal({"Descripton not properly entered!", "Category must be selected!", "Brand must be selected!"}, Messages)
        Assert.Empty(Sql("select * from icitems").Rows)
    End Sub

    <Fact>
    Sub SaveChecksControlCodeThenUnitBeforeCategory()
        ' With every control and unit cancelled both lists are empty, and the control message
        ' comes first even though category and brand are empty too.
        Sql("update icitemctrl set iscancel=1")
        Sql("update icitemunits set iscancel=1")
        Open()
        Click("cmdNew")
        C("itemdesc").Text = "ITEM"
        Click("cmdSav", "OK")
        Sql("update icitemctrl set iscancel=0")
        ' Open again so the form reloads the control list; units stay cancelled, and that message
        ' comes before the category one.
        Open()
        Click("cmdNew")
        C("itemdesc").Text = "ITEM"
        Click("cmdSav", "OK")
        Assert.Equal({"Control must be selected!", "Invalid Unit of Item is defined!"}, Messages)
        Assert.Empty(Sql("select * from icitems").Rows)
    End Sub

    <Fact>
    Sub CancelClearsAndWritesNothing()
        Open()
        Click("cmdNew")
        C("itemdesc").Text = "NOT KEPT"
        Click("cmdRev")
        Assert.Equal("", C("itemdesc").Text)
        Assert.True(C("itemdesc").ReadOnly)
        Assert.Empty(Sql("select * from icitems").Rows)
    End Sub

    <Fact>
    Sub InactiveStampsAndClearsUserAndTime()
        AddItem(8, "ITEM")
        Open()
        Load(8)
        Click("cmdEdt")
        C("Inactive").Checked = True
        ' Checking Inactive fills inactuser and inactdttm at once, before any save; the saved time
        ' is the one shown.
        Dim stamped As String = C("inactdttm").Text
        Assert.Equal("tester", C("inactuser").Text)
        Click("cmdSav")
        Assert.Equal({"1", "tester", stamped}, {Row(8)("inactive"), Row(8)("inactuser"), Row(8)("inactdttm")}.Select(Function(v) CStr(v)))
        Load(8)
        Click("cmdEdt")
        C("Inactive").Checked = False
        ' Unchecking clears both fields, and the save stores 0 with empty user and time.
        Assert.Equal("", C("inactuser").Text & C("inactdttm").Text)
        Click("cmdSav")
        Assert.Equal({"0", "", ""}, {Row(8)("inactive"), Row(8)("inactuser"), Row(8)("inactdttm")}.Select(Function(v) CStr(v)))
    End Sub

    <Fact>
    Sub DeleteIsRefusedWhileInUseElseCancelsItemAndRates()
        AddItem(1, "USED")
        AddItem(2, "UNUSED")
        ' Item 1 has a live ictran row; item 2's ictran row is cancelled and does not count as
        ' use, while its icitemrate row is live.
        Sql("insert into ictran (itemcode,iscancel) values (@p0,@p1)", 1, 0)
        Sql("insert into ictran (itemcode,iscancel) values (@p0,@p1)", 2, 1)
        Sql("insert into icitemrate (itemcode,iscancel) values (@p0,@p1)", 2, 0)
        Open()
        Load(1)
        Click("cmdDel", "OK")
        Assert.Equal({"Item is in used, cannot be deleted!"}, Messages)
        Load(2)
        Click("cmdDel", "No")
        Assert.Equal("0", CStr(Row(2)("iscancel")))
        Load(2)
        Click("cmdDel", "Yes", "OK")
        Assert.Equal("Code deleted Seccessfully!", Messages.Last)
        ' Deleting sets iscancel, records the user, and cancels the item's rates as well; item 1
        ' is unchanged.
        Assert.Equal({"0", "1", "tester", "1"}, {Row(1)("iscancel"), Row(2)("iscancel"), Row(2)("cancuser"), Sql("select iscancel from icitemrate").Rows(0)(0)}.Select(Function(v) CStr(v)))
        ' cancdttm uses a compact date pattern without slashes, unlike entrdttm and updtdttm.
        Assert.StartsWith(Format(Now, "yyyyMMdd HH"), Row(2)("cancdttm"))
        Click("Find_Now")
        Assert.Equal({1L}, GridCodes())
        ' With a year tag, the item is cancelled in the tagged table.
        UseYearTag("2024")
        AddItem(3, "TAGGED", table:="icitems2024")
        Open()
        Load(3)
        Click("cmdDel", "Yes", "OK")
        Assert.Equal("1", CStr(Sql("select iscancel from icitems2024").Rows(0)(0)))
    End Sub

    <Fact>
    Sub ButtonAndBothExitMenusCloseTheForm()
        Open()
        Click("cmdExt")
        Assert.True(f.IsDisposed)
        Dim menu As MenuStrip = Open().Controls("MenuStrip")
        menu.Items("ExitToolStripMenuItem").PerformClick()
        Assert.True(f.IsDisposed)
        menu = Open().Controls("MenuStrip")
        CType(menu.Items("FileToolStripMenuItem"), ToolStripMenuItem).DropDownItems("ExitToolStripMenuItem2").PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Sub EnterMovesOnFromTextBoxesAndCombosButClicksButtons()
        Dim focused As New List(Of String)
        ' SendKeys, by which the form moves on, works inside Application.Run's message loop: the
        ' steps run there, one a timer tick.
        Dim steps As New Queue(Of Action)({
            Sub() Click("cmdNew"),
            Sub() C("itemdesc").Focus(), Sub() SendKeys.Send("{ENTER}"), Sub() focused.Add(f.ActiveControl.Name),
            Sub() C("pkngunit").Focus(), Sub() SendKeys.Send("{ENTER}"), Sub() focused.Add(f.ActiveControl.Name),
            Sub() C("cmdRev").Focus(), Sub() SendKeys.Send("{ENTER}"), Sub() focused.Add(C("itemdesc").ReadOnly.ToString)})
        Dim ticks As New Timer With {.Interval = 200}
        AddHandler ticks.Tick, Sub()
                                   ' Each tick runs one step, 200 ms apart, so each SendKeys has
                                   ' been processed before the next step reads the focus.
                                   steps.Dequeue()()
                                   ' Closing the form on the last step ends Application.Run,
                                   ' letting the assert run.
                                   If steps.Count = 0 Then ticks.Stop() : f.Close()
                               End Sub
        ticks.Start()
        Application.Run(Open())
        ' Enter moves from itemdesc to Inactive and from pkngunit to minstock, while Enter on
        ' cmdRev clicks it, leaving itemdesc read-only.
        Assert.Equal({"Inactive", "minstock", "True"}, focused)
    End Sub

    <Fact>
    Sub ExpirableIsSavedAsFlagAndText()
        AddItem(3, "MILK")
        Open()
        Load(3)
        Click("cmdEdt")
        C("expirable").Checked = True
        Click("cmdSav")
        ' The check box is stored twice: as the flag 1 or 0 and as the text EXPIRABLE or
        ' NON-EXPIRABLE, which the grid shows.
        Assert.Equal({"1", "EXPIRABLE"}, {CStr(Row(3)("expirable")), Row(3)("itemexpiry")})
        Assert.Equal("EXPIRABLE", Grid()(0)("itemexpiry"))
        Load(3)
        Click("cmdEdt")
        C("expirable").Checked = False
        Click("cmdSav")
        Assert.Equal({"0", "NON-EXPIRABLE"}, {CStr(Row(3)("expirable")), Row(3)("itemexpiry")})
    End Sub

    <Fact>
    Sub FirstCodeOnEmptyTableIsOne()
        Open()
        ' An empty table gives code 1 and no error message.
        Click("cmdNew")
        C("itemdesc").Text = "FIRST"
        Pick("catedesc", "GENERAL")
        Pick("branddesc", "LOCAL")
        Click("cmdSav")
        Assert.Empty(Messages)
        Assert.Equal("FIRST", Row(1)("itemdesc"))
    End Sub

    <Fact>
    Sub EachAccessCharacterTurnsItsButtonOnOrOff()
        AddItem(1, "ITEM")
        ' Each string clears one of New, Edit and Delete in turn; the last has only three
        ' characters, all set, and still opens.
        For Each access In {"0111", "1011", "1101", "111"}
            Open(access)
            Load(1)
            Assert.Equal(Left(access, 3), String.Concat({C("cmdNew"), C("cmdEdt"), C("cmdDel")}.Select(Function(b) If(b.Enabled, "1", "0"))))
        Next
        Click("cmdEdt")
        ' Once editing starts Delete turns off even where access allows it.
        Assert.False(C("cmdDel").Enabled)
    End Sub

    <Fact>
    Sub CancelledRowsStayOutOfTheGridAndTheLists()
        AddItem(1, "KEPT")
        AddItem(2, "CANCELLED", cancelled:=1)
        Sql("update icitemctrl set iscancel=1 where ctrlcode='02'")
        Sql("update icitemcate set iscancel=1 where catecode=2")
        Sql("update icitembrands set iscancel=1 where brandcode=2")
        Sql("update icitemunits set iscancel=1 where itemunitcode<>1")
        Open()
        Assert.Equal({1L}, GridCodes())
        Assert.Equal({1, 1, 1, 1}, {C("ctrldesc").Items.Count, C("catedesc").Items.Count, C("branddesc").Items.Count, C("pkngunit").Items.Count})
    End Sub

    <Fact>
    Sub DatabaseCallsReportErrorsAndExistence()
        ' exec_sql returns an empty string on success and the server's message text on failure.
        Assert.Equal("", DBFunctions.exec_sql(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, "insert into ictran (itemcode,iscancel) values (9,0)"))
        Assert.Contains("no such table: nosuchtable", DBFunctions.exec_sql(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, "update nosuchtable set x=1"))
        Assert.True(DBFunctions.check_tranexist(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, "ictran", "itemcode=9"))
        Assert.False(DBFunctions.check_tranexist(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, "ictran", "itemcode=8"))
    End Sub
End Class
