Imports env

Public Class SocketCatalogTests
    <Fact>
    Public Sub ModelGivesSocketAndTheSocketItsChipsets()
        ' NormalizeName upper-cases the text and drops spaces and hyphens, so this input and "Core
        ' i7-4770" both give COREI74770.
        Dim socket As String = CpuSocketCatalog.GetSocketName(" core i7 4770 ")
        Assert.Equal("LGA1150", socket)
        Assert.Contains("B85", CpuChipsetDetector.GetChipsetsForSocket(socket))
    End Sub

    <Fact>
    Public Sub ModelOnTwoSocketsIsAmbiguousAndUnknownModelIsNotParsed()
        ' The model was added for 754 and then 939, and the sockets are joined in that order.
        Assert.Equal("Ambiguous Socket: 754 / 939", CpuSocketCatalog.GetSocketName("Athlon 64 3200+"))
        Assert.Equal("Unknown Or Not Parsed", CpuSocketCatalog.GetSocketName("Core i3-10100"))
    End Sub

    <Fact>
    Public Sub CsvFallbackSkipsEmptySocketBlankLineAndLineWithoutComma()
        Dim csv As String = Path.GetTempFileName()
        ' The first line matches but has an empty socket, so the search goes on. The blank line
        ' and the comma-less line are skipped. " LGA1200 " is trimmed.
        File.WriteAllLines(csv, {"Core i3-10100,", "", "Core i3-10100", "Core i3-10100, LGA1200 "})
        Assert.Equal("LGA1200", CpuSocketCatalog.GetSocketName("Intel Core i3-10100 CPU @ 3.60GHz", csv))
        File.Delete(csv)
    End Sub

    <Fact>
    Public Sub CsvFallbackMatchesAnEntryWithItsBrandTakenOut()
        Dim csv As String = Path.GetTempFileName()
        ' The model lacks "AMD", so the first check fails. The second check strips "AMD" from the
        ' entry, leaving "ryzen 5 5600x", which the lower-cased model contains.
        File.WriteAllLines(csv, {"AMD Ryzen 5 5600X,AM4"})
        Assert.Equal("AM4", CpuSocketCatalog.GetSocketName("Ryzen 5 5600X 6-Core Processor", csv))
        File.Delete(csv)
    End Sub
End Class
