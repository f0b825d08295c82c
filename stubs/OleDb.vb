' Stand-in for System.Data.OleDb (not available here: the Jet provider is Windows-only and Mono's OleDb throws).
' Only the members HarmCalc calls. DrvData creates a connection and a command but never opens them.
Namespace System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Public Property ConnectionString As String

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbCommand
    End Class

End Namespace
