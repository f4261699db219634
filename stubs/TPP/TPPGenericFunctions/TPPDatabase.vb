' Stand-in for the Tournament Pairing Program's TPPGenericFunctions.dll: the side enum and the database access
' (an SQLite file, TPP.db, beside this assembly; schema in stubs/TPP/TPP.sql).
Imports System.Data
Imports Mono.Data.Sqlite

Namespace GARMEREX.TPP.Infrastructure

    ' The part of a course a rating, a slope or a round belongs to
    Public Enum TPPSide
        WholeRound = 0
        Front = 1
        Back = 2
    End Enum

    Public Class TPPDatabase

        Public Const DatabaseFile As String = "TPP.db"

        ' TPP.db in the folder this assembly was loaded from
        Public Shared ReadOnly Property DatabasePath() As String
            Get
                Return IO.Path.Combine(IO.Path.GetDirectoryName(GetType(TPPDatabase).Assembly.Location), DatabaseFile)
            End Get
        End Property

        ' Opens the database; a missing file is an error (SQLite would create an empty one)
        Private Shared Function OpenConnection() As SqliteConnection
            Dim szPath As String = DatabasePath
            If Not IO.File.Exists(szPath) Then Throw New IO.FileNotFoundException("The Tournament Pairing Program database was not found.", szPath)
            Dim cn As New SqliteConnection(String.Format("Data Source={0};Version=3", szPath))
            cn.Open()
            Return cn
        End Function

        ' Runs a query and returns its rows
        Public Shared Function PopulateDataTable(ByVal sql As String) As DataTable
            Return Query(sql)
        End Function

        ' Runs a query whose values @p0, @p1, ... are given as parameters and returns its rows
        Public Shared Function Query(ByVal sql As String, ByVal ParamArray aValues() As Object) As DataTable
            Dim dt As New DataTable
            Using cn As SqliteConnection = OpenConnection()
                Using da As New SqliteDataAdapter(sql, cn)
                    For n As Integer = 0 To aValues.Length - 1
                        da.SelectCommand.Parameters.AddWithValue("@p" & n, aValues(n))
                    Next
                    da.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

        ' Runs a query and returns the first column of its first row, or nDefault when there is no row or it is NULL
        Public Shared Function ExecuteScalar(ByVal sql As String, ByVal nDefault As Integer) As Object
            Using cn As SqliteConnection = OpenConnection()
                Using cmd As New SqliteCommand(sql, cn)
                    Dim objReturn As Object = cmd.ExecuteScalar()
                    If objReturn Is Nothing OrElse IsDBNull(objReturn) Then Return nDefault
                    Return objReturn
                End Using
            End Using
        End Function

    End Class

End Namespace
