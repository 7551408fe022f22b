' Stand-in for the Artinsoft VB6 migration library's transaction manager, outside code that
' can't be had here. Compiled into the VB projects that import it. Nothing here enlists a
' connection in a transaction, so there is nothing to take it out of.
Namespace Global.Artinsoft.VB6.DB
    Friend Class TransactionManager
        Public Shared Sub DeEnlist(ByVal connection As Object)
        End Sub
    End Class
End Namespace

Namespace Global.Artinsoft.VB6.DB.ADODB
End Namespace
