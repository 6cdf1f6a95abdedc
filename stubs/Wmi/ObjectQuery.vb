' Stand-in for WMI (System.Management), which Mono lacks: it serves instances from a repository file.
' ObjectQuery only carries the query text to the searcher; SelectQuery is here because src names it.
Namespace Global.System.Management

    Public Class ObjectQuery

        Public Sub New(query As String)
            QueryString = query
        End Sub

        Public ReadOnly Property QueryString As String

    End Class

    Public Class SelectQuery
        Inherits ObjectQuery

        ' Takes a whole query; unlike WMI's it does not turn a bare class name into one.
        Public Sub New(queryOrClassName As String)
            MyBase.New(queryOrClassName)
        End Sub

    End Class

End Namespace
