' Stand-in for WMI (System.Management), which Mono lacks: it serves instances from a repository file.
' ManagementScope and its ManagementPath. Only root\cimv2 of this machine is served (see Repository).
Namespace Global.System.Management

    Public Class ManagementScope

        ' Nothing or "" stands for the default namespace, \\.\root\cimv2.
        Public Sub New(path As String)
            Me.Path = New ManagementPath(If(String.IsNullOrEmpty(path), "\\.\root\cimv2", path))
        End Sub

        Public ReadOnly Property Path As ManagementPath

        ' Throws for any namespace or machine other than root\cimv2 of this machine.
        Public Sub Connect()
            Repository.CheckServed(Path.ToString())
        End Sub

    End Class

    Public Class ManagementPath

        Private ReadOnly pathText As String

        Friend Sub New(pathText As String)
            Me.pathText = pathText
        End Sub

        ' The path as the scope was given it; the searcher accepts it.
        Public Overrides Function ToString() As String
            Return pathText
        End Function

    End Class

End Namespace
