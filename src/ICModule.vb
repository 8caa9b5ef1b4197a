Imports System.Data.SqlClient

''' <summary>
''' Master lists of the inventory module. Cancelled rows are left out of the lists.
''' </summary>
Public Module ICModule
    ''' <summary>
    ''' A row counts as live when iscancel is null, zero or negative, so a table with every row set
    ''' to 1 gives an empty list.
    ''' </summary>
    Public Function GetItemCtrls() As DataTable
        Return DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, "select ctrlcode,ctrldesc from icitemctrl where (iscancel is null or iscancel<=0) order by ctrldesc")
    End Function

    Public Function GetCategories() As DataTable
        Return DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, "select catecode,catedesc from icitemcate where (iscancel is null or iscancel<=0) order by catedesc")
    End Function

    Public Function GetBrands() As DataTable
        Return DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, "select brandcode,branddesc from icitembrands where (iscancel is null or iscancel<=0) order by branddesc")
    End Function

    ''' <summary>The stored row of one item.</summary>
    Public Function GetItems(ByVal sItemCode As String) As DataTable
        Dim dt As New DataTable
        Using con As New SqlConnection(DBFunctions.dsnCompStr)
            Dim da As New SqlDataAdapter("select * from icitems" + DLLModule.sYearTag + " where itemcode=@itemcode", con)
            ' Val then CInt turn the text into a number, so "7" and "7x" both look up 7, and text
            ' with no leading number looks up 0; only the table name carries the year tag, e.g.
            ' tag 2024 reads icitems2024.
            da.SelectCommand.Parameters.AddWithValue("@itemcode", CInt(Val(sItemCode)))
            da.Fill(dt)
        End Using
        Return dt
    End Function
End Module
