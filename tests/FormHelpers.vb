''' <summary>
''' Sets the module up as the menu host does, opens the real form, and drives it: controls by
''' name, button clicks, message boxes answered, rows read back with parameters.
''' </summary>
Public Class FormHelpers
    Implements IDisposable

    Protected f As icitems
    ''' <summary>Text of each message box answered, in order.</summary>
    Protected Messages As New List(Of String)
    Dim answers As New Queue(Of String)
    Dim WithEvents answerTimer As New Timer With {.Interval = 50}

    Public Sub New()
        DLLModule.sComponentPath = Path.GetDirectoryName(GetType(icitems).Assembly.Location)
        DLLModule.sMenudesc = "Chart of Items"
        DLLModule.sCompName = "Test Company"
        DLLModule.sUserId = "tester"
        DLLModule.sYearTag = ""
        DBFunctions.dsnCompType = "SQL"
        DBFunctions.dsnCompStr = Environment.GetEnvironmentVariable("GARVEBEX_CONN")
        For Each table In {"icitems", "ictran", "icitemrate"}
            Sql("delete from " + table)
        Next
        For Each table In {"icitemctrl", "icitemcate", "icitembrands", "icitemunits"}
            Sql("update " + table + " set iscancel=0")
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If f IsNot Nothing Then f.Dispose()
        answerTimer.Dispose()
    End Sub

    ''' <summary>Runs SQL with @p0, @p1 ... bound to the values; returns the rows.</summary>
    Protected Function Sql(ByVal text As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using con As New SqlConnection(DBFunctions.dsnCompStr)
            Dim da As New SqlDataAdapter(text, con)
            For i As Integer = 0 To values.Length - 1
                da.SelectCommand.Parameters.AddWithValue("@p" & i, values(i))
            Next
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Protected Sub AddItem(ByVal code As Integer, ByVal desc As String, Optional ByVal ctrl As String = "01", Optional ByVal cate As Integer = 1, Optional ByVal brand As Integer = 1, Optional ByVal cancelled As Integer = 0, Optional ByVal table As String = "icitems")
        Sql("insert into " + table + " (itemcode,itemnumber,itemdesc,ctrlcode,catecode,brandcode,itemexpiry,iscancel) values (@p0,@p0,@p1,@p2,@p3,@p4,'NON-EXPIRABLE',@p5)", code, desc, ctrl, cate, brand, cancelled)
    End Sub

    ''' <summary>Sets a year tag as the menu host does, with empty year tables of its own.</summary>
    Protected Sub UseYearTag(ByVal tag As String)
        DLLModule.sYearTag = tag
        For Each table In {"icitems", "ictran", "icitemrate"}
            Sql("drop table if exists " + table + tag)
            Sql("create table " + table + tag + " as select * from " + table + " where 0")
        Next
    End Sub

    Protected Function Open(Optional ByVal access As String = "1111") As icitems
        DLLModule.sAccess = access
        If f IsNot Nothing Then f.Dispose()
        f = New icitems
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Protected Function C(ByVal name As String) As Object
        Return f.Controls.Find(name, True)(0)
    End Function

    Protected Function Grid() As DataView
        Return CType(C("GridFind"), DataGridView).DataSource
    End Function

    Protected Function GridCodes() As List(Of Long)
        Return Grid().Cast(Of DataRowView).Select(Function(r) CLng(r("itemcode"))).ToList()
    End Function

    ''' <summary>Clicks a button; message boxes it opens are answered with the given buttons.</summary>
    Protected Sub Click(ByVal button As String, ByVal ParamArray answer() As String)
        For Each a In answer
            answers.Enqueue(a)
        Next
        answerTimer.Start()
        CType(C(button), Button).PerformClick()
        Application.DoEvents()
        answerTimer.Stop()
    End Sub

    Private Sub answerTimer_Tick(sender As Object, e As EventArgs) Handles answerTimer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
            If box.GetType.Name = "MessageBoxForm" Then
                Messages.Add(box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                ' A box that the test did not expect gets its first button, and shows in Messages.
                Dim answer As String = If(answers.Count > 0, answers.Dequeue(), box.Controls.OfType(Of Button).First().Text)
                box.Controls.OfType(Of Button).First(Function(b) b.Text = answer).PerformClick()
            End If
        Next
    End Sub

    ''' <summary>Double-clicks the grid row that shows the item.</summary>
    Protected Sub Load(ByVal code As Integer)
        Dim grid As DataGridView = C("GridFind")
        Dim row As Integer = GridCodes().IndexOf(code)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(0, row)})
        Application.DoEvents()
    End Sub

    ''' <summary>Selects an entry as a click in the list does (Mono keeps a cleared text otherwise).</summary>
    Protected Sub Pick(ByVal combo As String, ByVal text As String)
        Dim cb As ComboBox = C(combo)
        cb.SelectedIndex = -1
        cb.SelectedIndex = cb.FindStringExact(text)
    End Sub
End Class
