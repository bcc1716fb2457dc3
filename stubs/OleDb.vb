' Stand-in for System.Data.OleDb, compiled into the program only when it is not built on Windows.
' Mono's OleDbConnection cannot even be constructed, which would stop ZCCOMMON from loading.
' This keeps the members ZCCOMMON uses; opening or executing raises an error that says no OleDb
' provider is available here, which ZCCOMMON reports as it reports any database error.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String = ""
        Public ReadOnly Property State As ConnectionState = ConnectionState.Closed

        Public Sub Open()
            Throw New NotSupportedException("No OleDb provider is available on this system.")
        End Sub

        Public Sub Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Open()
            Return Nothing
        End Function
    End Class

    Public Class OleDbTransaction
        Public Sub Commit()
        End Sub

        Public Sub Rollback()
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public Property CommandType As CommandType
        Public Property CommandText As String

        Public Function ExecuteNonQuery() As Integer
            Connection.Open()
            Return 0
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            SelectCommand.Connection.Open()
            Return 0
        End Function
    End Class

End Namespace
