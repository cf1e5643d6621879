Imports System.Management

''' <summary>
''' The NTFS change journal (USN journal) of a volume, read with the file-system controls
''' FSCTL_QUERY_USN_JOURNAL, FSCTL_READ_FILE_USN_DATA and FSCTL_READ_USN_JOURNAL. Only NTFS keeps
''' one; any other file system has no journal, and answers so without asking the device.
''' </summary>
Public Class UsnJournal

    ''' <summary>
    ''' One change of a file, as a row of the history grid.
    ''' </summary>
    Public Class UsnRecord
        Public Property Usn As Long
        Public Property TimeStamp As Date
        Public Property Reason As UInteger
        Public Property FileName As String
    End Class

    Public Shared Function IsJournalActive(DriveLetter As Char) As Boolean
        Return QueryJournal(DriveLetter) IsNot Nothing
    End Function

    ''' <summary>
    ''' The journal's records of the file FilePath, oldest first; empty when its volume keeps no
    ''' journal or the file has no record in it.
    ''' </summary>
    Public Shared Function GetHistory(FilePath As String) As List(Of UsnRecord)
        Dim History As New List(Of UsnRecord)
        Dim Letter As Char = Disk.LetterOf(Path.GetPathRoot(FilePath))
        Dim Journal As Byte() = QueryJournal(Letter)
        If Journal Is Nothing Then Return History
        ' USN_RECORD_V2 of the file: its FileReferenceNumber is at 8.
        Dim FileRecord As Byte() = DeviceIo.DeviceControlRead(FilePath, DeviceIo.FSCTL_READ_FILE_USN_DATA, Nothing, 1024)
        If FileRecord Is Nothing OrElse FileRecord.Length < 16 Then Return History
        Dim FileId As ULong = BitConverter.ToUInt64(FileRecord, 8)
        ' READ_USN_JOURNAL_DATA_V0: StartUsn (the journal's FirstUsn), every reason, UsnJournalID.
        Dim Read(39) As Byte
        Array.Copy(Journal, 8, Read, 0, 8)
        BitConverter.GetBytes(UInteger.MaxValue).CopyTo(Read, 8)
        Array.Copy(Journal, 0, Read, 32, 8)
        Dim NextUsn As Long = BitConverter.ToInt64(Journal, 16)
        Do
            ' The answer starts with the USN to read from next, then whole USN_RECORD_V2 records.
            Dim Chunk As Byte() = DeviceIo.DeviceControlRead("\\.\" & Letter & ":", DeviceIo.FSCTL_READ_USN_JOURNAL, Read, 65536)
            If Chunk Is Nothing OrElse Chunk.Length <= 8 Then Exit Do
            Dim Offset As Integer = 8
            While Offset + 60 <= Chunk.Length
                Dim Length As Integer = BitConverter.ToInt32(Chunk, Offset)
                If Length <= 0 Then Exit While
                If BitConverter.ToUInt64(Chunk, Offset + 8) = FileId Then
                    History.Add(New UsnRecord With {.Usn = BitConverter.ToInt64(Chunk, Offset + 24),
                        .TimeStamp = Date.FromFileTime(BitConverter.ToInt64(Chunk, Offset + 32)),
                        .Reason = BitConverter.ToUInt32(Chunk, Offset + 40),
                        .FileName = System.Text.Encoding.Unicode.GetString(Chunk, Offset + BitConverter.ToUInt16(Chunk, Offset + 58), BitConverter.ToUInt16(Chunk, Offset + 56))})
                End If
                Offset += Length
            End While
            Array.Copy(Chunk, 0, Read, 0, 8)
        Loop While BitConverter.ToInt64(Read, 0) < NextUsn
        Return History
    End Function

    ''' <summary>
    ''' USN_JOURNAL_DATA of the volume on DriveLetter (UsnJournalID at 0, FirstUsn at 8, NextUsn at
    ''' 16), or Nothing when it keeps no journal.
    ''' </summary>
    Private Shared Function QueryJournal(DriveLetter As Char) As Byte()
        Dim LogicalDisk As ManagementObject = Disk.LogicalDiskByLetter(DriveLetter)
        If LogicalDisk Is Nothing OrElse Not "NTFS".Equals(LogicalDisk("FileSystem")) Then Return Nothing
        Return DeviceIo.DeviceControlRead("\\.\" & DriveLetter & ":", DeviceIo.FSCTL_QUERY_USN_JOURNAL, Nothing, 80)
    End Function
End Class
