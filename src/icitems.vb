' Maintains item master records in an item table whose name has DLLModule.sYearTag appended. A
' search grid lists items, a double-click loads one into the detail fields, and the New, Edit,
' Save, Revert and Delete buttons move the form between browsing and editing. Two VariantType
' fields act as the state: AddMode Empty (0) means browsing and Null (1) means adding or editing,
' while CurRec Null means a record is loaded. Each state change is followed by RefrForm, which
' clears and reloads the fields, and then ActiForm, which locks or unlocks them and sets the
' buttons. Database work goes through DBFunctions and ICModule, and the SQL built here is
' assembled by string concatenation.
Imports System.IO
Imports System.Data.SqlClient

Public Class icitems
    Dim ActiInit As VariantType
    ''' <summary>
    ''' Null (1) once a record is loaded by a grid double-click or Edit, Empty (0) otherwise; it is
    ''' tested numerically, so CurRec &gt; 0 means a record is loaded.
    ''' </summary>
    Dim CurRec As VariantType
    ''' <summary>
    ''' Empty (0) while browsing and Null (1) while adding or editing; the many AddMode &gt;= 1 and
    ''' AddMode &lt; 1 tests rely on these numeric values.
    ''' </summary>
    Dim AddMode As VariantType
    ''' <summary>
    ''' Counts validation failures during one save or delete, and is reset to Empty (0) at the start
    ''' of each.
    ''' </summary>
    Dim misErrors As VariantType
    Dim mQuery As String
    Dim MaxCode As VariantType
    Dim CurrCode As VariantType
    Dim dbFindAdapter As SqlDataAdapter
    Dim dtFindHelpData As DataTable
    Dim mFindQuery As String
    Dim mErrMessage As String
    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean
    ''' <summary>
    ''' Row limit spliced into the search SQL; Load sets it to top 50 and FindNow empties it after
    ''' building its query, so only the first search is capped.
    ''' </summary>
    Dim CondTop As String = ""
    Dim mpictchanged As Integer = 0

    ''' <summary>
    ''' Turns Enter into Tab inside text boxes, combo boxes and date pickers so Enter moves to the
    ''' next field; returning True keeps the form from handling that Enter any further.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' The key code comes from WParam, which carries no modifier flags, so Shift+Enter or
        ' Ctrl+Enter is also turned into Tab.
        Dim KeyCode As Keys = msg.WParam.ToInt32()


        Select Case KeyCode
            Case Keys.Enter
                Dim ctrlname As String
                ' The runtime type name is compared, so a control derived from TextBox under
                ' another class name falls through to normal handling.
                ctrlname = Me.ActiveControl.GetType.Name.Trim
                ctrlname = ctrlname.ToUpper

                If ctrlname = "TextBox".ToUpper Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf ctrlname = "ComboBox".ToUpper Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf ctrlname = "DateTimePicker".ToUpper Then
                    SendKeys.Send("{tab}")
                    Return True
                Else
                    Return MyBase.ProcessCmdKey(msg, keyData)
                End If
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function
    ''' <summary>
    ''' Builds the window title, reads the user's rights and binds the lookup combos, then runs the
    ''' first search and puts the form in browse mode with no record loaded.
    ''' </summary>
    Private Sub ICItems_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim FileName As String
        Dim MMYY As String = ""

        FileName = Me.GetType.Assembly.GetName.Name
        FileName = FileName + ".dll"
        Dim myFileVersionInfo As Object
        ' The version shown is that of this assembly's DLL in the component folder; if that file
        ' isn't there, the title ends with Ver. and nothing after it.
        If File.Exists(DLLModule.sComponentPath + "\" + FileName) Then
            myFileVersionInfo = FileVersionInfo.GetVersionInfo(DLLModule.sComponentPath + "\" + FileName)
            MMYY = myFileVersionInfo.FileVersion.ToString
        End If
        Me.Text = DLLModule.sMenudesc + " @ " + DLLModule.sCompName + " (" + DLLModule.sUserId + ") Ver. " + MMYY

        ' Each of the first four characters of sAccess grants one right when it is 1: add, edit,
        ' delete, print. For example 1101 allows add, edit and print but not delete; a shorter
        ' string leaves the later rights off, since Mid then returns an empty string.
        AlowAdd = Mid(DLLModule.sAccess, 1, 1) = "1"
        AlowEdt = Mid(DLLModule.sAccess, 2, 1) = "1"
        AlowDel = Mid(DLLModule.sAccess, 3, 1) = "1"
        AlowPrnt = Mid(DLLModule.sAccess, 4, 1) = "1"
        CondTop = "top 50"

        ' The combos are bound before FindNow, which filters the grid on the control combo's
        ' selected value.
        binditemCtrl()
        BindCategories()
        BindUnits()
        BindBrands()
        ActiInit = VariantType.Empty
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty
        ' Code 0 means no item; with CurRec Empty, RefrForm below clears the fields without
        ' loading anything.
        itemcode.Text = 0
        FindNow()
        RefrForm()
        ActiForm()
    End Sub
    ''' <summary>
    ''' Fills the brand combo and preselects the first brand, or nothing when the list is empty;
    ''' units, categories and controls are bound the same way.
    ''' </summary>
    Private Sub BindBrands()
        Dim dt As DataTable

        dt = ICModule.GetBrands()
        branddesc.DisplayMember = "branddesc"
        branddesc.ValueMember = "brandcode"

        branddesc.DataSource = dt.DefaultView
        If dt.Rows.Count <= 0 Then
            branddesc.SelectedIndex = -1
        Else
            branddesc.SelectedIndex = 0
        End If
    End Sub
    Private Sub BindUnits()
        Dim dt As DataTable
        Dim mQuery As String
        ' Only units that are not cancelled (iscancel null or at most zero) are offered, sorted by
        ' description.
        mQuery = "select itemunitcode,itemunitdesc from icitemunits where (iscancel is null or iscancel<=0) order by itemunitdesc"
        dt = DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
        pkngunit.DisplayMember = "itemunitdesc"
        ' Value and display are both the description, because the unit is stored on the item as
        ' text rather than as a code.
        pkngunit.ValueMember = "itemunitdesc"

        pkngunit.DataSource = dt.DefaultView
        If dt.Rows.Count <= 0 Then
            pkngunit.SelectedIndex = -1
        Else
            pkngunit.SelectedIndex = 0
        End If
    End Sub
    Private Sub BindCategories()
        Dim dt As DataTable

        dt = ICModule.GetCategories()
        catedesc.DisplayMember = "catedesc"
        catedesc.ValueMember = "catecode"

        catedesc.DataSource = dt.DefaultView
        If dt.Rows.Count <= 0 Then
            catedesc.SelectedIndex = -1
        Else
            catedesc.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' The control combo scopes the whole screen: FindNow lists only items with its selected
    ''' ctrlcode, and Save writes that same code to the item.
    ''' </summary>
    Private Sub binditemCtrl()
        Dim dt As DataTable
        dt = ICModule.GetItemCtrls()
        ctrldesc.DisplayMember = "ctrldesc"
        ctrldesc.ValueMember = "ctrlcode"
        ctrldesc.DataSource = dt.DefaultView

        If dt.Rows.Count <= 0 Then
            ctrldesc.SelectedIndex = -1
        Else
            ctrldesc.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Clears the detail fields and, when a record is marked loaded, refills them from the
    ''' database. It acts only while browsing or when starting a new item (AddMode Null with CurRec
    ''' Empty); on Edit it leaves the shown values alone so they can be changed.
    ''' </summary>
    Private Sub RefrForm()
        Dim dt As DataTable
        If AddMode = VariantType.Empty Or (AddMode = VariantType.Null And CurRec = VariantType.Empty) Then
            itemdesc.Text = ""
            purcprice.Text = 0
            saleprice.Text = 0
            Inactive.Checked = False
            catecode.Text = 0
            catedesc.Text = ""
            brandcode.Text = 0
            branddesc.Text = ""
            staxpct.Text = 0
            Inactive.Checked = False
            ' A cleared or new item defaults to the PCS unit, and Save also falls back to PCS when
            ' the unit is blank.
            pkngunit.Text = "PCS"
            minstock.Text = 0
            maxstock.Text = 0
            reordlevel.Text = 0
            staxpct.Text = 0
            expirable.Checked = False
            ' After a grid double-click CurRec is Null (1), so the item whose code is in itemcode
            ' is read again; Retr_Item runs only when that code still returns a row.
            If CurRec <= 0 Then
            Else
                dt = ICModule.GetItems(itemcode.Text)
                If dt.Rows.Count >= 1 Then
                    Retr_Item()
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Locks or unlocks the detail fields from AddMode: while browsing (0), text boxes are
    ''' read-only and combos and checkboxes disabled, and while adding or editing (1) they are open.
    ''' Several controls are set more than once below, and the last assignment to each one wins.
    ''' </summary>
    Private Sub ActiForm()
        ButtRefr()
        purcprice.ReadOnly = AddMode < 1
        minstock.ReadOnly = AddMode < 1
        pkngunit.Enabled = AddMode >= 1
        catedesc.Enabled = AddMode >= 1
        branddesc.Enabled = AddMode >= 1
        saleprice.Enabled = AddMode >= 1
        pkngunit.Enabled = AddMode >= 1
        itemdesc.ReadOnly = AddMode < 1
        Inactive.Enabled = AddMode >= 1
        ctrldesc.Enabled = AddMode >= 1
        pkngunit.Enabled = AddMode >= 1
        minstock.ReadOnly = AddMode < 1
        maxstock.ReadOnly = AddMode < 1
        reordlevel.ReadOnly = AddMode < 1
        staxpct.ReadOnly = AddMode < 1
        expirable.Enabled = AddMode >= 1

        ' Focus moves to the description only when entering add or edit mode.
        If AddMode = VariantType.Empty Then
            itemdesc.ReadOnly = True
            Inactive.Enabled = False
        Else
            itemdesc.ReadOnly = False
            Inactive.Enabled = True
        End If
        pkngunit.Enabled = AddMode >= 1
        If AddMode = VariantType.Empty Then
            Cntr.Enabled = True
            itemdesc.ReadOnly = True
            Inactive.Enabled = False
        Else
            Cntr.Enabled = True
            itemdesc.ReadOnly = False
            Inactive.Enabled = True
            itemdesc.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Turns off every button except Exit, then enables them by mode: while browsing, New needs the
    ''' add right; while adding or editing, only Save and Revert join Exit.
    ''' </summary>
    Private Sub ButtRefr()
        cmdNew.Enabled = False
        cmdEdt.Enabled = False
        cmdSav.Enabled = False
        cmdRev.Enabled = False
        cmdDel.Enabled = False
        cmdExt.Enabled = True
        If AddMode = VariantType.Empty Then
            cmdNew.Enabled = AlowAdd
            ' Edit and Delete need their right and a loaded record (CurRec 1, set by a grid
            ' double-click).
            cmdEdt.Enabled = AlowEdt And CurRec > 0
            cmdDel.Enabled = AlowDel And CurRec > 0
            cmdSav.Enabled = False
            cmdRev.Enabled = False
            cmdExt.Enabled = True
        Else
            cmdSav.Enabled = True
            cmdRev.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Starts a new item: code 0 tells Save to generate a number, and AddMode Null with CurRec
    ''' Empty makes RefrForm clear the fields without loading.
    ''' </summary>
    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNew.Click
        itemcode.Text = 0
        CurRec = VariantType.Empty
        AddMode = VariantType.Null
        RefrForm()
        ActiForm()
    End Sub
    ''' <summary>
    ''' Edits the loaded item in place; RefrForm is not called, and with both flags Null it would do
    ''' nothing anyway, so the shown values stay for editing.
    ''' </summary>
    Private Sub cmdEdt_Click(sender As Object, e As EventArgs) Handles cmdEdt.Click
        AddMode = VariantType.Null
        CurRec = VariantType.Null
        ActiForm()
    End Sub
    ''' <summary>
    ''' Validates the fields and assigns a new code when needed. It then makes sure a row exists,
    ''' writes every column with one UPDATE and returns to browse mode with a fresh search.
    ''' </summary>
    Private Sub cmdsav_Click(sender As Object, e As EventArgs) Handles cmdSav.Click
        Dim LastNumb As Double
        Dim mSuccess As Boolean
        Dim dt As DataTable

        ' The hidden code boxes are refreshed from the combos' selected values before validation,
        ' so the saved codes match what is shown.
        ctrlcode.Text = ctrldesc.SelectedValue
        catecode.Text = Val(catedesc.SelectedValue)
        brandcode.Text = Val(branddesc.SelectedValue)

        '' Save Item Record

        If Len(Trim(pkngunit.Text)) <= 0 Then
            pkngunit.Text = "PCS"
        End If
        ' Each check below runs only while no earlier check has failed, so at most one warning is
        ' shown per save.
        misErrors = VariantType.Empty

        If misErrors <= 0 And Len(Trim(itemdesc.Text)) <= 0 Then
            MsgBox("Descripton not properly entered!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(ctrlcode.Text)) <= 0 Then
            MsgBox("Control must be selected!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(pkngunit.Text)) <= 0 Then
            MsgBox("Invalid Unit of Item is defined!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(catedesc.Text)) <= 0 Then
            MsgBox("Category must be selected!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If

        If misErrors <= 0 And Len(Trim(branddesc.Text)) <= 0 Then
            MsgBox("Brand must be selected!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If

        If misErrors > 0 Then
            itemdesc.Focus()
            Exit Sub
        End If
        mSuccess = True
        ' A code of 0 or less marks a new item, and the next code is the highest itemnumber plus
        ' one. With items numbered up to 41 the new item gets 42; on an empty table MAX returns
        ' NULL, LastNumb stays 0 and the first item gets 1.
        If Val(itemcode.Text) <= 0 Then
            LastNumb = 0


            mQuery = "select max(isnull(itemnumber,0)) as itemnumber from icitems" + DLLModule.sYearTag + " "
            dt = DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
            If dt.Rows.Count <= 0 Then
            Else
                If IsDBNull(dt.Rows(0).Item("itemnumber")) Then
                Else
                    LastNumb = Val(dt.Rows(0).Item("itemnumber"))
                End If
            End If
            LastNumb = LastNumb + 1
            itemcode.Text = Trim(Str(LastNumb))
        End If
        If misErrors > 0 Then
            itemdesc.Focus()
            Exit Sub
        End If
        If misErrors <= 0 And Val(itemcode.Text) <= 0 Then
            MsgBox("Invalid Item Code, please enter it properly", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors > 0 Then
            itemdesc.Focus()
            Exit Sub
        End If
        mQuery = "itemcode=" + CStr(Val(itemcode.Text)) + " "
        ' A new code first gets a stub row, with itemnumber equal to itemcode and not cancelled,
        ' so the same UPDATE below serves new and existing items alike; if the row already exists,
        ' the insert is skipped.
        If DBFunctions.check_tranexist(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, "icitems" + DLLModule.sYearTag + "", mQuery) = True Then
        Else

            mQuery = "Insert Into icitems" + DLLModule.sYearTag + ""
            mQuery = mQuery + "(itemcode,itemnumber,iscancel,cancuser,cancdttm,entruser,entrdttm) "
            mQuery = mQuery & "values(" + CStr(Val(itemcode.Text)) + ","
            mQuery = mQuery & "" + CStr(Val(itemcode.Text)) + ","
            ' The stamp is on a 24-hour clock, so 14:30 is written as "2024/01/05 14:30".
            mQuery = mQuery & "0,'','','" + Replace(DLLModule.sUserId, "'", "''") + "','" & Format(Now, "yyyy/MM/dd HH:mm") & "'"
            mQuery = mQuery & ")"

            ' On failure the message is shown together with the SQL, and the form stays in add
            ' mode so the user can try again.
            mErrMessage = DBFunctions.exec_sql(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
            If Len(Trim(mErrMessage)) > 0 Then
                mSuccess = False
                MsgBox(mErrMessage + " - " + mQuery)
                Exit Sub
            End If
        End If

        If mSuccess = True Then

            ' Writes all editable fields. itemexpiry stores the text EXPIRABLE or NON-EXPIRABLE
            ' beside the 0 or 1 expirable flag, packsize is always 1, and iscancel is reset to 0,
            ' so saving also reinstates a cancelled item. Numbers go through Val, so a price typed
            ' as 12abc is saved as 12.
            mQuery = "Update icitems" + DLLModule.sYearTag + " Set "
            ' The description has its single quotes removed rather than doubled, so Kid's Pack is
            ' stored as Kids Pack.
            mQuery = mQuery & "itemdesc='" + Trim(Replace(itemdesc.Text, "'", "")) + "',"
            mQuery = mQuery & "ctrlcode='" + Replace(ctrlcode.Text, "'", "''") + "',"
            mQuery = mQuery & "itemexpiry='" & IIf(expirable.Checked = True, "EXPIRABLE", "NON-EXPIRABLE") & "',"
            mQuery = mQuery & "expirable=" & IIf(expirable.Checked = True, 1, 0) & ","
            mQuery = mQuery & "catecode=" + CStr(Val(catedesc.SelectedValue)) + ","
            mQuery = mQuery & "catedesc='" + Trim(Replace(catedesc.Text, "'", "''")) + "',"
            mQuery = mQuery & "brandcode=" + CStr(Val(branddesc.SelectedValue)) + ","
            mQuery = mQuery & "branddesc='" + Trim(Replace(branddesc.Text, "'", "''")) + "',"
            mQuery = mQuery & "pkngunit='" + Replace(Trim(pkngunit.Text), "'", "''") + "',"
            mQuery = mQuery & "packsize=1,"
            mQuery = mQuery & "purcprice=" + CStr(Val(purcprice.Text)) + ","
            mQuery = mQuery & "saleprice=" + CStr(Val(saleprice.Text)) + ","
            mQuery = mQuery & "staxpct=" + CStr(Val(staxpct.Text)) + ","
            mQuery = mQuery & "minstock=" + CStr(Val(minstock.Text)) + ","
            mQuery = mQuery & "maxstock=" + CStr(Val(maxstock.Text)) + ","
            mQuery = mQuery & "reordlevel=" + CStr(Val(reordlevel.Text)) + ","
            mQuery = mQuery & "inactive=" & IIf(Inactive.Checked = True, "1", "0") & ","
            ' The inactive user and time come from the hidden boxes filled by
            ' Inactive_CheckedChanged or Retr_Item; an active item has both cleared.
            If Inactive.Checked = True Then
                mQuery = mQuery & "inactuser='" + Replace(inactuser.Text, "'", "''") + "',inactdttm='" + Replace(inactdttm.Text, "'", "''") + "',"
            Else
                mQuery = mQuery & "inactuser='',inactdttm='',"
            End If
            mQuery = mQuery & "iscancel=0,cancuser='',cancdttm='',"
            mQuery = mQuery & "updtuser='" & Replace(DLLModule.sUserId, "'", "''") & "',"
            mQuery = mQuery & "updtdttm='" & Format(Now, "yyyy/MM/dd HH:mm") & "' where itemcode=" + CStr(Val(itemcode.Text)) + " "

            mErrMessage = DBFunctions.exec_sql(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)

            If Len(Trim(mErrMessage)) > 0 Then
                mSuccess = False
                MsgBox(mErrMessage + " - " + mQuery)
                Exit Sub
            End If
        End If
        If mSuccess = False Then
            Exit Sub

        End If
        ' After a successful save the form returns to browse with no record loaded, and FindNow
        ' reloads the grid so the saved item appears.
        AddMode = VariantType.Empty
        CurRec = VariantType.Empty
        itemcode.Text = 0
        FindNow()
        RefrForm()
        ActiForm()

    End Sub
    ''' <summary>
    ''' Abandons the add or edit: both flags go back to Empty and the code to 0, so RefrForm only
    ''' clears the fields.
    ''' </summary>
    Private Sub cmdrev_Click(sender As Object, e As EventArgs) Handles cmdRev.Click
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty
        itemcode.Text = 0
        RefrForm()
        ActiForm()
    End Sub
    ''' <summary>
    ''' Copies the row for the code in itemcode into the fields. A NULL column gives an empty, zero
    ''' or unchecked value, except that prices, unit and stock levels keep their previous value.
    ''' Category and brand names are then read from their own tables by code, overriding the combo
    ''' text.
    ''' </summary>
    Private Sub Retr_Item()
        Dim dt As DataTable
        Dim mQuery As String
        dt = ICModule.GetItems(itemcode.Text)
        If dt.Rows.Count < 1 Then
        Else
            If IsDBNull(dt.Rows(0).Item("inactive")) Then
                Inactive.Checked = False
            Else
                If dt.Rows(0).Item("inactive") <= 0 Then
                    Inactive.Checked = False
                Else
                    Inactive.Checked = True
                End If

            End If

            If IsDBNull(dt.Rows(0).Item("inactive")) Then
                Inactive.Checked = False
            Else
                If dt.Rows(0).Item("inactive") <= 0 Then
                    Inactive.Checked = False
                Else
                    Inactive.Checked = True
                End If

            End If
            inactuser.Text = IIf(IsDBNull(dt.Rows(0).Item("inactuser")) = True, "", dt.Rows(0).Item("inactuser"))
            inactdttm.Text = IIf(IsDBNull(dt.Rows(0).Item("inactdttm")) = True, "", dt.Rows(0).Item("inactdttm"))

            itemdesc.Text = IIf(IsDBNull(dt.Rows(0).Item("itemdesc")) = True, "", dt.Rows(0).Item("itemdesc"))
            staxpct.Text = IIf(IsDBNull(dt.Rows(0).Item("staxpct")) = True, 0, dt.Rows(0).Item("staxpct"))
            catecode.Text = IIf(IsDBNull(dt.Rows(0).Item("catecode")) = True, 0, dt.Rows(0).Item("catecode"))
            brandcode.Text = IIf(IsDBNull(dt.Rows(0).Item("brandcode")) = True, 0, dt.Rows(0).Item("brandcode"))

            If IsDBNull(dt.Rows(0).Item("purcprice")) Then
            Else
                purcprice.Text = Val(dt.Rows(0).Item("purcprice"))
            End If

            If IsDBNull(dt.Rows(0).Item("saleprice")) Then
            Else
                saleprice.Text = Val(dt.Rows(0).Item("saleprice"))
            End If

            ' Errors while reading the unit and the expiry flag are ignored, so those fields keep
            ' their previous values instead of the load stopping.
            On Error Resume Next
            If IsDBNull(dt.Rows(0).Item("pkngunit")) Then
            Else
                pkngunit.Text = Trim(dt.Rows(0).Item("pkngunit"))
            End If
            On Error GoTo 0

            On Error Resume Next
            If IsDBNull(dt.Rows(0).Item("expirable")) Then
                expirable.Checked = False
            Else
                If Val(dt.Rows(0).Item("expirable")) <= 0 Then
                    expirable.Checked = False
                Else
                    expirable.Checked = True
                End If
            End If
            On Error GoTo 0

            If IsDBNull(dt.Rows(0).Item("staxpct")) Then
            Else
                staxpct.Text = Val(dt.Rows(0).Item("staxpct"))
            End If
            If IsDBNull(dt.Rows(0).Item("minstock")) Then
            Else
                minstock.Text = Val(dt.Rows(0).Item("minstock"))
            End If
            If IsDBNull(dt.Rows(0).Item("maxstock")) Then
            Else
                maxstock.Text = Val(dt.Rows(0).Item("maxstock"))
            End If
            If IsDBNull(dt.Rows(0).Item("reordlevel")) Then
            Else
                reordlevel.Text = Val(dt.Rows(0).Item("reordlevel"))
            End If
        End If
        ' These lookups run even when no item row was found, using whatever category and brand
        ' codes the fields hold, and any error is ignored. Setting catedesc or branddesc text here
        ' leaves the codes alone while browsing, because their TextChanged handlers act only in
        ' add or edit mode.
        On Error Resume Next
        mQuery = "Select * from icitemcate where catecode=" + CStr(Val(catecode.Text)) + ""
        dt = DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
        If dt.Rows.Count < 1 Then
        Else
            catedesc.Text = IIf(IsDBNull(dt.Rows(0).Item("catedesc")) = True, "", dt.Rows(0).Item("catedesc"))
        End If
        mQuery = "Select * from icitembrands where brandcode=" + CStr(Val(brandcode.Text)) + ""
        dt = DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
        If dt.Rows.Count < 1 Then
        Else
            branddesc.Text = IIf(IsDBNull(dt.Rows(0).Item("branddesc")) = True, "", dt.Rows(0).Item("branddesc"))
        End If

        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' While adding or editing, reloads the fields when the typed code matches an existing item.
    ''' </summary>
    Private Sub itemcode_LostFocus(sender As Object, e As EventArgs)
        Dim dt As DataTable

        If AddMode >= 1 Then
            dt = ICModule.GetItems(itemcode.Text)
            If dt.Rows.Count >= 1 Then
                Retr_Item()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Cancels the item rather than removing the row, and only while browsing. It refuses when any
    ''' uncancelled transaction in the ictran table with the same tag uses the code, then asks for
    ''' confirmation. It marks the item cancelled with the user and time, then marks its rate rows
    ''' cancelled.
    ''' </summary>
    Private Sub cmdDel_Click(sender As Object, e As EventArgs) Handles cmdDel.Click
        Dim msg As Object
        Dim k As Integer

        If AddMode = VariantType.Empty Then
            k = 0

            mQuery = "itemcode=" + CStr(Val(itemcode.Text)) + " and (iscancel is null or iscancel<=0) "
            If DBFunctions.check_tranexist(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, "ictran" + DLLModule.sYearTag + "", mQuery) = True Then
                k = k + 1
            End If
            If k <> 0 Then
                MsgBox("Item is in used, cannot be deleted!")
                Exit Sub
            End If
            msg = MsgBox("Are You Sure, Delete this Item ?", MsgBoxStyle.YesNo, "Question")
            If msg = vbYes Then

                misErrors = VariantType.Empty
                mErrMessage = ""

                mQuery = "update ICItems" + DLLModule.sYearTag + " set iscancel=1,cancuser='" + Replace(DLLModule.sUserId, "'", "''") + "',"
                ' The cancellation stamp is written as yyyyMMdd HHmm, without the slashes and
                ' colon of the format used on save.
                mQuery = mQuery + "cancdttm='" + Format(Now, "yyyyMMdd HHmm") + "' where itemcode=" + CStr(Val(itemcode.Text)) + " "
                mErrMessage = DBFunctions.exec_sql(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
                If Len(Trim(mErrMessage)) > 0 Then
                    misErrors = misErrors + 1
                    MsgBox("Cancellation Failed ...... " + Trim(mErrMessage))
                    Exit Sub
                End If
                mQuery = "update icitemrate" + DLLModule.sYearTag + " set iscancel=1 where itemcode=" + CStr(Val(itemcode.Text)) + " "
                mErrMessage = DBFunctions.exec_sql(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)

                MsgBox("Code deleted Seccessfully!", MsgBoxStyle.OkOnly)
                itemcode.Text = ""

            End If
        End If
    End Sub
    Private Sub Find_Now_Click(sender As Object, e As EventArgs) Handles Find_Now.Click
        FindNow()
    End Sub
    ''' <summary>
    ''' Builds and runs the query that fills the grid: active items of the control chosen in
    ''' ctrldesc, joined to brand and category names, narrowed by each non-empty search box and
    ''' ordered by code.
    ''' </summary>
    Private Sub FindNow()
        ctrlcode.Text = ctrldesc.SelectedValue
        mFindQuery = "select " + CondTop + " a.itemcode,a.itemdesc,f.catedesc,e.branddesc,a.itemexpiry "
        mFindQuery = mFindQuery & "from icitems" + DLLModule.sYearTag + " a "
        mFindQuery = mFindQuery & "left join icitembrands e on e.brandcode=a.brandcode "
        mFindQuery = mFindQuery & "left join icitemcate f on f.catecode=a.catecode "
        mFindQuery = mFindQuery & "where (a.iscancel is null or a.iscancel<=0) and a.ctrlcode='" + Replace(ctrlcode.Text, "'", "''") + "' "

        ' The category, brand and description filters are substring matches with LIKE, and quotes
        ' are doubled so that text such as Kid's matches literally.
        If Len(Trim(findcategory.Text)) <> 0 Then
            mFindQuery = mFindQuery & "and f.catedesc like '%" + Replace(Trim(findcategory.Text), "'", "''") + "%' "
        End If
        If Len(Trim(findbrand.Text)) <> 0 Then
            mFindQuery = mFindQuery & "and e.branddesc like '%" + Replace(Trim(findbrand.Text), "'", "''") + "%' "
        End If
        If Len(Trim(finditem.Text)) <> 0 Then
            ' The code filter is an exact match on Val of the text, so 12a searches for 12 and a
            ' non-numeric entry searches for 0.
            mFindQuery = mFindQuery & "and a.itemcode=" + CStr(Val(finditem.Text)) + " "
        End If

        If Len(Trim(FindStr.Text)) <> 0 Then
            mFindQuery = mFindQuery & "and a.itemdesc like '%" + Replace(Trim(FindStr.Text), "'", "''") + "%' "
        End If
        mFindQuery = mFindQuery & "order by a.itemcode "

        CondTop = ""
        dtFindHelpData = DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mFindQuery)
        GridFind.DataSource = dtFindHelpData.DefaultView()
        ' Styling is reapplied after every rebind of the grid.
        SetupGridFindView()
    End Sub
    Private Sub SetupGridFindView()
        With GridFind.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(GridFind.Font, FontStyle.Bold)
            .Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With GridFind
            .ReadOnly = True
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = True
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .DefaultCellStyle.BackColor = System.Drawing.Color.Lavender
            .MultiSelect = True
        End With
    End Sub
    ''' <summary>
    ''' Each keystroke in a search box reruns the whole query.
    ''' </summary>
    Private Sub Findstr_TextChanged(sender As Object, e As EventArgs) Handles FindStr.TextChanged
        FindNow()
    End Sub
    ''' <summary>
    ''' Loads the double-clicked item for viewing. Its code goes into itemcode, and CurRec Null with
    ''' AddMode Empty makes RefrForm clear and refill the fields; ButtRefr then enables Edit and
    ''' Delete as far as the rights allow.
    ''' </summary>
    Private Sub GridFind_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridFind.CellDoubleClick
        If GridFind.Rows.Count > 0 And e.RowIndex >= 0 Then
            With GridFind
                If IsDBNull(.Rows(e.RowIndex).Cells("itemcode").Value) Then
                Else
                    itemcode.Text = Val(.Rows(e.RowIndex).Cells("itemcode").Value)
                End If
            End With
        End If
        ' Nothing is loaded while itemcode holds zero.
        If Val(itemcode.Text) <> 0 Then
            CurRec = VariantType.Null
            AddMode = VariantType.Empty

            RefrForm()
            ActiForm()
        End If
    End Sub
    Private Sub finditem_TextChanged(sender As Object, e As EventArgs) Handles finditem.TextChanged
        FindNow()
    End Sub
    Private Sub findbrand_TextChanged(sender As Object, e As EventArgs) Handles findbrand.TextChanged
        FindNow()
    End Sub
    Private Sub ExitToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem2.Click
        Me.Close()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub cmdext_Click(sender As Object, e As EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub
    Private Sub rtprice_TextChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Only during add or edit does checking Inactive stamp the current user and time, the time as
    ''' text in the current culture's format, and unchecking clear both. Changes made by Retr_Item
    ''' while browsing keep the stamps it read.
    ''' </summary>
    Private Sub Inactive_CheckedChanged(sender As Object, e As EventArgs) Handles Inactive.CheckedChanged
        If AddMode >= 1 Then
            If Inactive.Checked = True Then
                inactuser.Text = DLLModule.sUserId
                inactdttm.Text = Now
            Else
                inactuser.Text = ""
                inactdttm.Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' While adding or editing, keeps the hidden category code in step with the chosen category;
    ''' the brand handler below does the same for brands.
    ''' </summary>
    Private Sub catedesc_TextChanged(sender As Object, e As EventArgs) Handles catedesc.TextChanged
        If AddMode >= 1 Then
            catecode.Text = catedesc.SelectedValue
        End If
    End Sub
    Private Sub branddesc_TextChanged(sender As Object, e As EventArgs) Handles branddesc.TextChanged
        If AddMode >= 1 Then
            brandcode.Text = branddesc.SelectedValue
        End If
    End Sub
    Private Sub findcategory_TextChanged(sender As Object, e As EventArgs) Handles findcategory.TextChanged
        FindNow()
    End Sub
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs)
        FindNow()
    End Sub
End Class
