' Stand-in for WMI (System.Management), which Mono lacks: it serves instances from a repository file.
' ManagementObjectSearcher runs "Select <properties> From <class>" (no WHERE, no *) against that file,
' read afresh at each Get().
Namespace Global.System.Management

    Public Class ManagementObjectSearcher
        Implements IDisposable

        Private Shared ReadOnly Wql As New Regex("^\s*select\s+(?<list>.+?)\s+from\s+(?<class>\w+)\s*$",
                                                 RegexOptions.IgnoreCase Or RegexOptions.Singleline)

        Private ReadOnly scopePath As String
        Private ReadOnly queryText As String

        Public Sub New(scope As String, queryString As String)
            scopePath = scope
            queryText = queryString
        End Sub

        ' The instances of the class in file order, each exposing only the selected properties.
        ' Throws for an unserved scope path, a query it cannot parse or an unreadable repository.
        Public Function [Get]() As ManagementObjectCollection
            Repository.CheckServed(scopePath)
            Dim query As Match = Wql.Match(If(queryText, ""))
            If Not query.Success Then Throw New Exception("Invalid query: " & queryText)
            Dim selected As New List(Of String)
            For Each item As String In query.Groups("list").Value.Split(","c)
                Dim name As String = item.Trim()
                If Not Regex.IsMatch(name, "^\w+$") Then Throw New Exception("Invalid query: " & queryText)
                selected.Add(name)
            Next

            Dim results As New List(Of ManagementObject)
            For Each instance As Dictionary(Of String, Object) In Repository.ReadInstances(query.Groups("class").Value)
                Dim properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For Each name As String In selected
                    Dim value As Object = Nothing
                    If instance.TryGetValue(name, value) Then properties(name) = value
                Next
                results.Add(New ManagementObject(properties))
            Next
            Return New ManagementObjectCollection(results)
        End Function

        ' Nothing to release.
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
