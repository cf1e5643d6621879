Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

''' <summary>
''' Keeps decoded 32 bpp ARGB pixel buffers by image path, so an image loaded once can be
''' rebuilt as a Bitmap later without decoding the file again.
''' </summary>
Module GpuEngine

    Private ReadOnly Store As New Dictionary(Of String, Byte())

    ''' <summary>
    ''' Copies the bitmap's pixels (Width * 4 bytes a row, as PreloadPngToBitmap lays them out)
    ''' from the unmanaged buffer and keeps them under the path.
    ''' </summary>
    Public Sub SaveToGpu(path As String, bmp As Bitmap, pixels As IntPtr)
        Dim data(bmp.Width * 4 * bmp.Height - 1) As Byte
        Marshal.Copy(pixels, data, 0, data.Length)
        Store(path) = data
    End Sub

    ''' <summary>
    ''' Rebuilds the bitmap kept under the path with the given size and tag, or returns Nothing
    ''' when none is kept.
    ''' </summary>
    Public Function GetFromGpu(path As String, width As Integer, height As Integer, tag As Integer) As Bitmap
        Dim data As Byte() = Nothing
        If Not Store.TryGetValue(path, data) Then Return Nothing
        Dim bmp As New Bitmap(width, height, PixelFormat.Format32bppArgb)
        Dim locked As BitmapData = bmp.LockBits(New Rectangle(0, 0, width, height), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
        Marshal.Copy(data, 0, locked.Scan0, Math.Min(data.Length, locked.Stride * height))
        bmp.UnlockBits(locked)
        bmp.Tag = tag
        Return bmp
    End Function

End Module
