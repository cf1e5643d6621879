' Keeps a shared lookup from CPU model names to the sockets they fit, built once by BuildCatalog
' when the class is first used. NormalizeName turns each model name into its key, and AddEntry
' files each socket under that key without duplicates.
Imports System.Text.RegularExpressions

Partial Public NotInheritable Class CpuSocketCatalog
    Private Shared ReadOnly CpuToSockets As Dictionary(Of String, List(Of String)) = BuildCatalog()

    ''' <summary>
    ''' The private constructor stops instances from being made, since every member is shared.
    ''' </summary>
    Private Sub New()
    End Sub

    Private Shared Function NormalizeName(ByVal value As String) As String
        If value Is Nothing OrElse value.Trim().Length = 0 Then
            Return String.Empty
        End If

        ' Uppercasing comes first so the replace below matches "&amp;" in any letter case.
        value = value.Trim().ToUpperInvariant()
        value = value.Replace("&AMP;", "&")
        ' Strips all but letters and digits, so "Core i7-920" becomes "COREI7920" and "Athlon 64
        ' 3200+" becomes "ATHLON643200".
        Return Regex.Replace(value, "[^A-Z0-9]", "")
    End Function

    Private Shared Sub AddEntry(ByVal data As Dictionary(Of String, List(Of String)), ByVal cpuName As String, ByVal socketName As String)
        Dim key As String = cpuName
        ' An empty key or blank socket is skipped silently, with no entry created.
        If key.Length = 0 OrElse socketName Is Nothing OrElse socketName.Trim().Length = 0 Then
            Return
        End If

        Dim items As List(Of String) = Nothing
        If Not data.TryGetValue(key, items) Then
            items = New List(Of String)()
            data.Add(key, items)
        End If

        ' The comparison ignores case, so adding "am4" after "AM4" changes nothing.
        For i As Integer = 0 To items.Count - 1
            If String.Compare(items(i), socketName.Trim(), True) = 0 Then
                Return
            End If
        Next

        items.Add(socketName.Trim())
    End Sub

    ''' <summary>
    ''' Known models and their sockets, keyed through NormalizeName as GetSocketName looks them up.
    ''' A model made for more than one socket is added once per socket.
    ''' </summary>
    Private Shared Function BuildCatalog() As Dictionary(Of String, List(Of String))
        Dim data As New Dictionary(Of String, List(Of String))()
        AddEntry(data, NormalizeName("Core 2 Duo E8400"), "LGA775")
        AddEntry(data, NormalizeName("Core i7-920"), "LGA1366")
        AddEntry(data, NormalizeName("Core i5-2500K"), "LGA1155")
        AddEntry(data, NormalizeName("Core i7-4770"), "LGA1150")
        AddEntry(data, NormalizeName("Core i9-12900K"), "LGA1700")
        AddEntry(data, NormalizeName("Athlon 64 3200+"), "754")
        ' Same key as the line above, so "939" is appended to give ["754", "939"].
        AddEntry(data, NormalizeName("Athlon 64 3200+"), "939")
        AddEntry(data, NormalizeName("Athlon 5350"), "AM1")
        AddEntry(data, NormalizeName("FX-8350"), "AM3+")
        AddEntry(data, NormalizeName("Ryzen 7 5800X"), "AM4")
        AddEntry(data, NormalizeName("Ryzen 9 7950X"), "AM5")
        Return data
    End Function
End Class
