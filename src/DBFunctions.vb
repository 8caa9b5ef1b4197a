Imports System.Data.SqlClient

''' <summary>
''' Database access of the module. The menu program sets the company connection's type and
''' string; every call takes them as its first two arguments.
''' </summary>
Public Module DBFunctions
    Public dsnCompType As String
    Public dsnCompStr As String

    ''' <summary>Runs a query and returns its rows.</summary>
    Public Function getdata(ByVal sType As String, ByVal sConnStr As String, ByVal sQuery As String) As DataTable
        Dim dt As New DataTable
        Using con As New SqlConnection(sConnStr)
            Dim da As New SqlDataAdapter(sQuery, con)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>Runs a statement. Returns "" on success, else the error message.</summary>
    Public Function exec_sql(ByVal sType As String, ByVal sConnStr As String, ByVal sQuery As String) As String
        Try
            Using con As New SqlConnection(sConnStr)
                con.Open()
                Dim cmd As New SqlCommand(sQuery, con)
                cmd.ExecuteNonQuery()
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>True when a row of sTable matches the condition sWhere.</summary>
    Public Function check_tranexist(ByVal sType As String, ByVal sConnStr As String, ByVal sTable As String, ByVal sWhere As String) As Boolean
        Dim dt As DataTable
        dt = getdata(sType, sConnStr, "select count(*) as cnt from " + sTable + " where " + sWhere)
        Return Val(dt.Rows(0).Item("cnt")) > 0
    End Function
End Module
