' Stand-in for the licence server, which frmLicenseManager reaches through OLE DB: Mono does not
' implement System.Data.OleDb (an OleDbConnection's finalizer ends the process). A namespace OleDb
' of the program's, so that frmLicenseManager's own lines "OleDb.OleDbConnection" and
' "OleDb.OleDbDataAdapter" reach it, with only the members they call. The licence server always
' refuses: Open, Fill and ExecuteNonQuery throw, so nothing here returns a row or stores a key.
' Compiled into the program under the constant STANDINS.
#If STANDINS Then
Namespace OleDb
    Public Class OleDbConnection
        Friend Const Refusal As String = "The licence server refuses the connection."

        Public Property ConnectionString As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Sub Open()
            Throw New InvalidOperationException(Refusal)
        End Sub

        Public Sub Close()
        End Sub

        Public Sub Dispose()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand
        End Function
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Throw New InvalidOperationException(OleDbConnection.Refusal)
        End Function
    End Class

    ' The command's values, in their order, as OLE DB fills the "?" in its text.
    Public Class OleDbParameterCollection
        Inherits List(Of KeyValuePair(Of String, Object))

        Public Sub AddWithValue(ByVal name As String, ByVal value As Object)
            Add(New KeyValuePair(Of String, Object)(name, value))
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand
        Public Property InsertCommand As OleDbCommand
        Public Property DeleteCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal connection As OleDbConnection)
            SelectCommand = New OleDbCommand With {.CommandText = selectCommandText}
        End Sub

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Throw New InvalidOperationException(OleDbConnection.Refusal)
        End Function

        Public Sub Dispose()
        End Sub
    End Class
End Namespace
#End If
