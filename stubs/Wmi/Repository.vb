' Stand-in for WMI (System.Management), which Mono lacks: it serves instances from a repository file.
' This part finds and reads that file, and decides which namespace paths are served.
' The file: one instance a section, a line [ClassName] followed by Property=Value lines; blank lines
' and lines starting with ; or # are skipped. A value of digits reads as UInt32 (UInt64 if larger),
' True or False as Boolean, anything else as text.
Namespace Global.System.Management

    Friend Module Repository

        ' The file that WMI_REPOSITORY names, else repository.ini beside this assembly (where it was
        ' loaded from: under a shadow-copying host, such as the test runner, Location is the copy).
        Friend Function FileName() As String
            Dim named As String = Environment.GetEnvironmentVariable("WMI_REPOSITORY")
            If Not String.IsNullOrEmpty(named) Then Return named
            Dim folder As String = Path.GetDirectoryName(New Uri(GetType(ManagementScope).Assembly.CodeBase).LocalPath)
            Return Path.Combine(folder, "repository.ini")
        End Function

        ' Only root\cimv2 of this machine is served: Nothing or "" (the default), "root\cimv2",
        ' "\root\cimv2", "\\.\root\cimv2" and "\\<this machine>\root\cimv2", in any case.
        Friend Sub CheckServed(scopePath As String)
            If Not IsServed(scopePath) Then
                Throw New Exception("Invalid namespace """ & scopePath &
                                    """: this WMI stand-in serves only root\cimv2 of this machine.")
            End If
        End Sub

        Private Function IsServed(scopePath As String) As Boolean
            If String.IsNullOrEmpty(scopePath) Then Return True
            Dim rest As String = scopePath
            If rest.StartsWith("\\") Then
                rest = rest.Substring(2)
                Dim cut As Integer = rest.IndexOf("\"c)
                If cut < 0 Then Return False
                Dim machine As String = rest.Substring(0, cut)
                If machine <> "." AndAlso
                   Not String.Equals(machine, Environment.MachineName, StringComparison.OrdinalIgnoreCase) Then
                    Return False
                End If
                rest = rest.Substring(cut)
            End If
            If rest.StartsWith("\") Then rest = rest.Substring(1)
            Return String.Equals(rest, "root\cimv2", StringComparison.OrdinalIgnoreCase)
        End Function

        ' Reads the file afresh and gives the instances of className (any case) in file order, each
        ' as its properties by name (any case). No instance gives an empty list.
        Friend Function ReadInstances(className As String) As List(Of Dictionary(Of String, Object))
            Dim repositoryFile As String = FileName()
            Dim lines() As String = File.ReadAllLines(repositoryFile)
            Dim found As New List(Of Dictionary(Of String, Object))
            Dim current As Dictionary(Of String, Object) = Nothing
            Dim inSection As Boolean = False

            For n As Integer = 0 To lines.Length - 1
                Dim line As String = lines(n).Trim()
                If line = "" OrElse line.StartsWith(";") OrElse line.StartsWith("#") Then Continue For

                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    inSection = True
                    current = Nothing
                    Dim sectionClass As String = line.Substring(1, line.Length - 2).Trim()
                    If String.Equals(sectionClass, className, StringComparison.OrdinalIgnoreCase) Then
                        current = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                        found.Add(current)
                    End If
                    Continue For
                End If

                Dim equals As Integer = line.IndexOf("="c)
                If equals <= 0 OrElse Not inSection Then
                    Throw New Exception(repositoryFile & " line " & (n + 1) & ": expected [ClassName] or Property=Value.")
                End If
                If current IsNot Nothing Then
                    current(line.Substring(0, equals).Trim()) = ReadValue(line.Substring(equals + 1).Trim())
                End If
            Next
            Return found
        End Function

        Private Function ReadValue(text As String) As Object
            If Regex.IsMatch(text, "^[0-9]+$") Then
                Dim small As UInteger
                If UInteger.TryParse(text, small) Then Return small
                Dim large As ULong
                If ULong.TryParse(text, large) Then Return large
            End If
            If String.Equals(text, "True", StringComparison.OrdinalIgnoreCase) Then Return True
            If String.Equals(text, "False", StringComparison.OrdinalIgnoreCase) Then Return False
            Return text
        End Function

    End Module

End Namespace
