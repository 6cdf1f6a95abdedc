' Stand-in for WMI (System.Management), which Mono lacks: it serves instances from a repository file.
' ManagementObjectCollection holds the instances one Get() found; its enumerator never throws.
Namespace Global.System.Management

    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private ReadOnly instances As List(Of ManagementObject)

        Friend Sub New(instances As List(Of ManagementObject))
            Me.instances = instances
        End Sub

        Public Function GetEnumerator() As ManagementObjectEnumerator
            Return New ManagementObjectEnumerator(instances)
        End Function

        Private Function GetAnyEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        ' Nothing to release.
        Public Sub Dispose()
        End Sub

        Public Class ManagementObjectEnumerator
            Implements IEnumerator, IDisposable

            Private ReadOnly instances As List(Of ManagementObject)
            Private position As Integer = -1

            Friend Sub New(instances As List(Of ManagementObject))
                Me.instances = instances
            End Sub

            ''' <summary>
            ''' Real WMI fetches instances during enumeration, so a bad query or namespace can throw
            ''' from MoveNext there; here Get() fills the list first and throws instead.
            ''' </summary>
            Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
                If position < instances.Count Then position += 1
                Return position < instances.Count
            End Function

            ' Nothing before the first MoveNext and after the last.
            Public ReadOnly Property Current As ManagementBaseObject
                Get
                    If position >= 0 AndAlso position < instances.Count Then Return instances(position)
                    Return Nothing
                End Get
            End Property

            Private ReadOnly Property AnyCurrent As Object Implements IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property

            Private Sub Reset() Implements IEnumerator.Reset
                position = -1
            End Sub

            ' Nothing to release.
            Public Sub Dispose() Implements IDisposable.Dispose
            End Sub

        End Class

    End Class

End Namespace
