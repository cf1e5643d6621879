' Resolves a CPU model string to a socket name, first through the in-memory CpuToSockets table and
' then, if that gives no answer, by scanning a CSV file line by line. GetSocketName drives the
' lookup. It builds the table key with NormalizeName and passes the untouched model text to
' FindSocketInCSV. That function matches each CSV entry as a case-insensitive substring, once as
' written and once after RemoveBrand has taken vendor words out. ParseCsvLine is a quote-aware
' field splitter, and CatalogModelCount reports the table size.
Imports System.Text

Partial Public NotInheritable Class CpuSocketCatalog

    Public Shared Function GetSocketName(cpuModel As String, Optional CSVFile As String = Nothing) As String

        ' A null, empty or whitespace-only model returns the fixed text at once, before the table
        ' or the CSV is consulted.
        If cpuModel Is Nothing OrElse cpuModel.Trim().Length = 0 Then
            Return "Unknown Or Not Parsed"
        End If

        Dim key As String = NormalizeName(cpuModel)
        Dim socketList As List(Of String) = Nothing

        ' More than one socket for the key yields one joined string, e.g. a list of AM4 and AM5
        ' gives "Ambiguous Socket: AM4 / AM5"; exactly one socket is returned as it is.
        If CpuToSockets.TryGetValue(key, socketList) Then
            If socketList IsNot Nothing AndAlso socketList.Count > 1 Then
                Return "Ambiguous Socket: " & String.Join(" / ", socketList.ToArray())
            End If
            If socketList.Count = 1 Then
                Return socketList(0)
            End If
        End If

        ' The CSV fallback is reached only when the table gave no result, and only runs for a
        ' non-blank path; it receives the raw model, not the normalized key.
        If CSVFile IsNot Nothing AndAlso CSVFile.Trim().Length > 0 Then
            Dim socketFromCsv As String = FindSocketInCSV(cpuModel, CSVFile)
            If socketFromCsv IsNot Nothing AndAlso socketFromCsv.Length > 0 Then
                Return socketFromCsv
            End If
        End If

        Return "Unknown Or Not Parsed"
    End Function

    ''' <summary>
    ''' Eintrag löschen um CPU Modell durchsuchbarer zu machen
    ''' </summary>
    Public Shared Function RemoveBrand(ByVal CPUModel As String) As String
        ' Replacements are case-sensitive and run in this order, so "AMD Ryzen 5 5600X" becomes "
        ' Ryzen 5 5600X" while "Intel Core" keeps its "Intel"; the caller trims the leftover
        ' spaces.
        CPUModel = CPUModel.Replace("AMD", "")
        CPUModel = CPUModel.Replace("AMD", "Advanced Micro Devices, Inc.")
        CPUModel = CPUModel.Replace("ARM", "")
        CPUModel = CPUModel.Replace("Ampere", "")
        CPUModel = CPUModel.Replace("Apple", "")
        CPUModel = CPUModel.Replace("Broadcom", "")
        ' Longer names come before their prefixes ("Centaur Technology" before "Centaur", "LG
        ' Electronics Inc" before "LG"), so the whole name is removed instead of leaving a tail
        ' such as " Technology".
        CPUModel = CPUModel.Replace("Centaur Technology", "")
        CPUModel = CPUModel.Replace("Centaur", "")
        CPUModel = CPUModel.Replace("Cyrix", "")
        CPUModel = CPUModel.Replace("DM&P", "")

        CPUModel = CPUModel.Replace("Freescale", "")
        CPUModel = CPUModel.Replace("Google", "")
        CPUModel = CPUModel.Replace("HiSilicon", "")
        CPUModel = CPUModel.Replace("Ingenic", "")
        CPUModel = CPUModel.Replace("Integrated Device Technology", "")
        CPUModel = CPUModel.Replace("INTEL", "")
        CPUModel = CPUModel.Replace("LG Electronics Inc", "")

        CPUModel = CPUModel.Replace("LG Electronics", "")
        CPUModel = CPUModel.Replace("LG", "")
        CPUModel = CPUModel.Replace("Leadcore", "")
        CPUModel = CPUModel.Replace("Marvell", "")
        CPUModel = CPUModel.Replace("MediaTek", "")
        CPUModel = CPUModel.Replace("NVIDIA", "")
        CPUModel = CPUModel.Replace("National Semiconductor", "")

        CPUModel = CPUModel.Replace("Qualcomm", "")
        CPUModel = CPUModel.Replace("RM_Actions Semiconductor", "")
        CPUModel = CPUModel.Replace("RM_Allwinner", "")
        CPUModel = CPUModel.Replace("RM_Amlogic", "")
        CPUModel = CPUModel.Replace("Rise Technology", "")
        CPUModel = CPUModel.Replace("Rockchip", "")
        CPUModel = CPUModel.Replace("ST-Ericsson", "")

        CPUModel = CPUModel.Replace("STI", "")
        CPUModel = CPUModel.Replace("Samsung", "")
        CPUModel = CPUModel.Replace("SiS", "")
        CPUModel = CPUModel.Replace("Spreadtrum", "")
        CPUModel = CPUModel.Replace("Telechip", "")
        CPUModel = CPUModel.Replace("Texas Instruments", "")
        CPUModel = CPUModel.Replace("Transmeta", "")

        CPUModel = CPUModel.Replace("UMC", "")
        CPUModel = CPUModel.Replace("VIA", "")
        CPUModel = CPUModel.Replace("Zhaoxin", "")
        CPUModel = CPUModel.Replace("ZiiLABS", "")

        Return CPUModel
    End Function

    ' =====================================================================
    ' === Fallback-Suche im CSV nach allen bekannten Modellen
    ' =====================================================================
    Private Shared Function FindSocketInCSV(cpuModel As String, csvPath As String) As String
        ' Nothing, rather than the fixed text, signals no match, so GetSocketName can fall through
        ' to its own default.
        If csvPath Is Nothing OrElse csvPath.Trim().Length = 0 Then Return Nothing
        If Not System.IO.File.Exists(csvPath) Then Return Nothing

        If cpuModel.Length = 0 Then Return Nothing

        ' Durchsuchen nach "Contains", erste Hit sofort zurückgeben
        For Each line As String In System.IO.File.ReadAllLines(csvPath)
            ' A line without a comma is skipped: column 0 is the model text and column 1 the
            ' socket. Quoted fields are not honoured here.
            If line.IndexOf(","c) < 0 Then Continue For
            ' The first line whose column 1 trims to a non-empty socket wins, so line order
            ' decides between several matching entries. An entry with an empty column 0 matches
            ' any model, because every string contains the empty string.
            Dim txt As String = line.Split(","c)(0)
            Dim socket As String = line.Split(","c)(1)
            ' Gelöschte Brands aufrufen, vergleiche klein Schreibweise und gebe Erfolgswerte zurück
            If cpuModel.ToLower.Contains(txt.ToLower) Then
                Dim socketOut As String = socket.Trim()
                If socketOut.Length > 0 Then
                    Return socketOut
                End If
            End If
            ' Second try with the brand words taken out of the entry before it is lowercased, as the
            ' replacements are case-sensitive.
            If cpuModel.ToLower.Contains(RemoveBrand(txt).Trim().ToLower) Then
                Dim socketOut As String = socket.Trim()
                If socketOut.Length > 0 Then
                    Return socketOut
                End If
            End If
        Next

        Return Nothing
    End Function

    ' =====================================================================
    ' === CSV-Parser – robust, quote-friendly ===
    ' =====================================================================
    Private Shared Function ParseCsvLine(line As String) As String()
        ' Splits one line on commas that are outside double quotes; inside quotes a doubled quote
        ' stands for one literal quote. Example: a,"b,c","d""e" gives the three fields a, b,c and
        ' d"e, and the enclosing quotes are never copied into a field.
        Dim results As New List(Of String)()
        Dim field As New StringBuilder()
        Dim inQuotes As Boolean = False

        For idx As Integer = 0 To line.Length - 1
            Select Case line(idx)
                Case """"c
                    ' Changing idx inside the For body advances the loop, so the second quote of a
                    ' pair is not read again and does not toggle the quote state.
                    If inQuotes AndAlso idx + 1 < line.Length AndAlso line(idx + 1) = """"c Then
                        ' Escaped quote inside quoted field
                        field.Append(""""c)
                        ' Skip next quote
                        idx += 1
                    Else
                        ' Toggle quote state
                        inQuotes = Not inQuotes
                    End If

                Case ","c
                    If inQuotes Then
                        ' Comma inside quotes – keep it
                        field.Append(","c)
                    Else
                        ' Field separator
                        results.Add(field.ToString())
                        field.Length = 0 ' Clear builder
                    End If

                Case Else
                    field.Append(line(idx))
            End Select
        Next

        ' Last field
        results.Add(field.ToString())

        ' Because the last field is added after the loop, an empty line yields one empty field and
        ' a trailing comma yields an empty last field.
        Return results.ToArray()
    End Function

    ''' <summary>
    ''' The number of keys in CpuToSockets, not the number of sockets listed under them.
    ''' </summary>
    Public Shared ReadOnly Property CatalogModelCount() As Integer
        Get
            Return CpuToSockets.Count
        End Get
    End Property
End Class
