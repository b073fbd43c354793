' Stand-in for System.Data.OleDb.OleDbException, which Mono lacks: the error the stand-in's
' OleDbConnection raises where Jet would, with Jet's message.
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbException
        Inherits DbException

        Friend Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
