' Stand-in for the maker's shared library GARMEREX.Infrastructure, namespaces ADO and ErrorHandling. There is no
' Access (Jet) engine here: OLEDB opens the data file named in the connection string as an SQLite database.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace GARMEREX.Infrastructure.ADO

    Public NotInheritable Class OLEDB

        Private Sub New()
        End Sub

        ''' <summary>A Jet connection string for an Access file secured by a workgroup file; user and password as given.</summary>
        Public Shared Function BuildAccessConnectString(ByVal szMDBFile As String, ByVal szSystemDB As String, ByVal szUser As String, ByVal szPassword As String) As String
            Dim b As New DbConnectionStringBuilder
            b("Provider") = "Microsoft.Jet.OLEDB.4.0"
            b("Data Source") = szMDBFile
            b("Jet OLEDB:System database") = szSystemDB
            b("User ID") = szUser
            b("Password") = szPassword
            Return b.ConnectionString
        End Function

        ''' <summary>Runs the SQL on the file named by the connection string's Data Source, read as SQLite.</summary>
        Public Shared Function PopulateDataTable(ByVal szSQL As String, ByVal szConnect As String) As DataTable
            Dim b As New DbConnectionStringBuilder
            b.ConnectionString = szConnect
            Dim bSqlite As New SqliteConnectionStringBuilder
            bSqlite.DataSource = CStr(b("Data Source"))
            bSqlite.Version = 3
            bSqlite.FailIfMissing = True
            Using cn As New SqliteConnection(bSqlite.ConnectionString), da As New SqliteDataAdapter(szSQL, cn)
                Dim dt As New DataTable
                da.Fill(dt)
                Return dt
            End Using
        End Function

    End Class

    Public NotInheritable Class SQLServer

        Private Sub New()
        End Sub

        ''' <summary>An ISO date literal, 'yyyy-MM-dd' (with the time when bTime), quoted when bQuote.</summary>
        Public Shared Function DateLiteral(ByVal dt As Date, ByVal bQuote As Boolean, ByVal bTime As Boolean) As String
            Dim sz As String = dt.ToString(If(bTime, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd"), Globalization.CultureInfo.InvariantCulture)
            Return If(bQuote, "'" & sz & "'", sz)
        End Function

    End Class

    Public NotInheritable Class DataTableFunctions

        Private Sub New()
        End Sub

        ''' <summary>
        ''' One row per distinct key tuple with the key columns, plus one column per distinct pivot value named
        ''' valueCol name + pivot value, holding that row's value (DBNull where the source has none).
        ''' </summary>
        Public Shared Function CreatePivotTable(ByVal tblSource As DataTable, ByVal colPivot As DataColumn, ByVal aKeyCols() As DataColumn, ByVal colValue As DataColumn) As DataTable
            Dim tbl As New DataTable(tblSource.TableName)
            For Each col As DataColumn In aKeyCols
                tbl.Columns.Add(col.ColumnName, col.DataType)
            Next
            Dim aPivots As New List(Of Object)
            For Each row As DataRow In tblSource.Rows
                If Not row.IsNull(colPivot) AndAlso Not aPivots.Contains(row(colPivot)) Then aPivots.Add(row(colPivot))
            Next
            aPivots.Sort()
            For Each objPivot As Object In aPivots
                tbl.Columns.Add(colValue.ColumnName & objPivot.ToString(), colValue.DataType)
            Next
            Dim objRows As New Dictionary(Of String, DataRow)
            For Each row As DataRow In tblSource.Rows
                Dim szKey As String = ""
                For Each col As DataColumn In aKeyCols
                    szKey &= If(row.IsNull(col), ChrW(1), row(col).ToString()) & ChrW(0)
                Next
                Dim rowPivot As DataRow = Nothing
                If Not objRows.TryGetValue(szKey, rowPivot) Then
                    rowPivot = tbl.NewRow()
                    For Each col As DataColumn In aKeyCols
                        rowPivot(col.ColumnName) = row(col)
                    Next
                    tbl.Rows.Add(rowPivot)
                    objRows.Add(szKey, rowPivot)
                End If
                If Not row.IsNull(colPivot) Then rowPivot(colValue.ColumnName & row(colPivot).ToString()) = row(colValue)
            Next
            Return tbl
        End Function

    End Class

End Namespace

Namespace GARMEREX.Infrastructure.ErrorHandling

    ''' <summary>The program keeps one in a global and never calls it.</summary>
    Public Class GARMEREXErrorHandler
    End Class

End Namespace
