Imports System.Text.RegularExpressions

Partial Public NotInheritable Class CpuSocketCatalog
    Private Shared ReadOnly CpuToSockets As Dictionary(Of String, List(Of String)) = BuildCatalog()

    Private Sub New()
    End Sub

    Private Shared Function NormalizeName(ByVal value As String) As String
        If value Is Nothing OrElse value.Trim().Length = 0 Then
            Return String.Empty
        End If

        value = value.Trim().ToUpperInvariant()
        ' Runs after upper-casing so an escaped ampersand in any case is caught; the ampersand
        ' itself is stripped below, keeping its letters out of the key.
        value = value.Replace("&AMP;", "&")
        ' Example: " Core i7-4770 " becomes "COREI74770".
        Return Regex.Replace(value, "[^A-Z0-9]", "")
    End Function

    Private Shared Sub AddEntry(ByVal data As Dictionary(Of String, List(Of String)), ByVal cpuName As String, ByVal socketName As String)
        Dim key As String = cpuName
        If key.Length = 0 OrElse socketName Is Nothing OrElse socketName.Trim().Length = 0 Then
            Return
        End If

        Dim items As List(Of String) = Nothing
        If Not data.TryGetValue(key, items) Then
            items = New List(Of String)()
            data.Add(key, items)
        End If

        For i As Integer = 0 To items.Count - 1
            ' Case-insensitive, so the first spelling of a socket is kept and later variants
            ' are skipped.
            If String.Compare(items(i), socketName.Trim(), True) = 0 Then
                Return
            End If
        Next

        items.Add(socketName.Trim())
    End Sub
End Class
