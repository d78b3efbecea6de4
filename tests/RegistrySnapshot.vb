''' <summary>Puts the values and keys that a test touches back as they were.</summary>
Friend Class RegistrySnapshot
    Implements IDisposable

    ''' <summary>
    ''' Dispose runs these in reverse order, so undoing several Keep calls does not clash.
    ''' </summary>
    Private ReadOnly restores As New List(Of Action)

    ''' <summary>Notes the names in hive\path now; a key missing now is deleted again on Dispose.</summary>
    Sub Keep(ByVal hive As RegistryKey, ByVal path As String, ByVal ParamArray names() As String)
        Dim parts() As String = path.Split("\"c)
        ' For Software\A\B it tries Software, Software\A, then Software\A\B. The first missing
        ' prefix is deleted as a whole tree on Dispose, and no values are noted because everything
        ' beneath it goes.
        For i As Integer = 1 To parts.Length
            Dim part As String = String.Join("\", parts, 0, i)
            Using key As RegistryKey = hive.OpenSubKey(part)
                If key Is Nothing Then
                    restores.Add(Sub() hive.DeleteSubKeyTree(part, False))
                    Return
                End If
            End Using
        Next
        Using key As RegistryKey = hive.OpenSubKey(path)
            For Each name As String In names
                Dim value As Object = key.GetValue(name)
                ' The kind is kept so that a restore writes back the same type, such as DWord or
                ' String. Unknown is never written, because an absent value is deleted instead.
                Dim kind As RegistryValueKind = If(value Is Nothing, RegistryValueKind.Unknown, key.GetValueKind(name))
                restores.Add(
                    Sub()
                        Using writable As RegistryKey = hive.OpenSubKey(path, True)
                            ' A value absent at Keep time is deleted on restore, undoing whatever
                            ' the test wrote there.
                            If value Is Nothing Then writable.DeleteValue(name, False) Else writable.SetValue(name, value, kind)
                        End Using
                    End Sub)
            Next
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For i As Integer = restores.Count - 1 To 0 Step -1
            restores(i)()
        Next
    End Sub
End Class
