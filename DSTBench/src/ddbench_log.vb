' Lets callers watch text on its way to another TextWriter. Each overridden write raises lWritten
' synchronously and only then forwards to the wrapped writer, so a handler that throws keeps the
' text from reaching it.
Imports System.IO
Imports System.Text
''' <summary>
''' A TextWriter that raises lWritten for each string or character written, then forwards it to
''' the wrapped writer.
''' </summary>
Public Class ddbench_log
    Inherits TextWriter


    Private ReadOnly _olOut As TextWriter


    Public Event lWritten(ByVal m As String)


    Public Sub New(
       ByVal olOut As TextWriter,
       Optional ByVal DateInt As DateInterval = DateInterval.Second,
       Optional ByVal DateIntMax As Integer = 3,
       Optional ByVal msPauseBetweenMsgs As Integer = 33)
        _olOut = olOut
    End Sub


    ''' <summary>
    ''' Reports UTF-8 whatever encoding the wrapped writer uses.
    ''' </summary>
    Public Overrides ReadOnly Property Encoding As Encoding
        Get
            Return System.Text.Encoding.UTF8
        End Get
    End Property


    Public Overrides Sub WriteLine(ByVal value As String)
        RaiseEvent lWritten(value)

        _olOut.WriteLine(value)
    End Sub

    Public Overrides Sub Write(ByVal value As String)
        RaiseEvent lWritten(value)

        _olOut.Write(value)
    End Sub

    Public Overrides Sub Write(ByVal value As Char)
        ' The Char reaches the String-typed event as a one-character string.
        RaiseEvent lWritten(value)

        _olOut.Write(value)
    End Sub
End Class
