' Stand-in for WMI (System.Management), which Mono lacks: it serves instances from a repository file.
' One instance as a query returned it: only the selected properties that the file gives it.
Namespace Global.System.Management

    Public Class ManagementBaseObject

        Private ReadOnly properties As Dictionary(Of String, Object)

        Friend Sub New(properties As Dictionary(Of String, Object))
            Me.properties = properties
        End Sub

        ' The value by name (any case); Nothing, as WMI's NULL, for a property that the instance
        ' lacks or that the query did not select.
        Public Function GetPropertyValue(propertyName As String) As Object
            Dim value As Object = Nothing
            If propertyName IsNot Nothing Then properties.TryGetValue(propertyName, value)
            Return value
        End Function

        ' Nothing to release.
        Public Sub Dispose()
        End Sub

    End Class

    Public Class ManagementObject
        Inherits ManagementBaseObject

        Friend Sub New(properties As Dictionary(Of String, Object))
            MyBase.New(properties)
        End Sub

    End Class

End Namespace
