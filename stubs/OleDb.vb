' Stand-in for System.Data.OleDb (not available here: the Jet provider is Windows-only and Mono's OleDb throws).
' Only the members HarmCalc calls. DrvData creates a connection and a command but never opens them.
Namespace System.Data.OleDb

    Public Class OleDbConnection
        ' The connection string names a Jet file that is never opened, so it is not kept.
        Public Sub New(ByVal ConnectionString As String)
        End Sub

        ' Nothing is opened, so there is nothing to close.
        Public Sub Close()
        End Sub
    End Class

    Public Class OleDbCommand
    End Class

End Namespace
