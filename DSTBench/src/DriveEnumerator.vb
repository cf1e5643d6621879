Imports System.IO

Public Class DriveEnumerator
    Function EnumerateDrives() As DriveClassifier.DetailedDrives
        EnumerateDrives = New DriveClassifier.DetailedDrives
        Dim allDrives() As System.IO.DriveInfo
        ' GetDrives lists every drive letter, whether ready or not.
        allDrives = System.IO.DriveInfo.GetDrives()

        For Each d As System.IO.DriveInfo In allDrives
            ' Display some information about the drive.
            ' If the drive letter exists, most of the properies will be accessible.
            ' The important thing to check is IsReady, which when True indicates 
            ' the drive can be read without errors.
            If d.IsReady() Then
                ' Reading DriveFormat on a drive that is not ready throws, so only ready drives
                ' are printed and added. With no drive ready, the list is empty.
                Console.WriteLine("Drive: " + d.Name + " : " + "Type: " + d.DriveType.ToString + " : " + d.DriveFormat)
                Dim dtlDrv As New DriveClassifier.DetailedDrive(d)
                EnumerateDrives.Add(dtlDrv)
            End If
        Next

    End Function
End Class
