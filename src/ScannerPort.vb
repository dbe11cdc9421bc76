Imports System.IO.Ports
''' <summary>
''' A scanner's serial port. Mono's SerialPort raises no DataReceived event, so the screen's timers
''' poll DataReady, which gathers what has arrived until a scan's line ending is in.
''' </summary>
Public Class ScannerPort
    Inherits SerialPort

    Private sBuffer As String = ""
    Private sRaw As String = ""

    Public Function DataReady() As Boolean
        If IsOpen AndAlso BytesToRead > 0 Then sBuffer &= ReadExisting()
        Return sBuffer.IndexOfAny(New Char() {vbCr, vbLf}) >= 0
    End Function

    ''' <summary>
    ''' The next scan without its line ending; GetDataRaw then gives it as it came.
    ''' </summary>
    Public Function GetData() As String
        Dim iEnd As Integer = sBuffer.IndexOfAny(New Char() {vbCr, vbLf})
        If iEnd < 0 Then Return ""
        Dim iNext As Integer = iEnd + 1
        If sBuffer(iEnd) = vbCr AndAlso iNext < sBuffer.Length AndAlso sBuffer(iNext) = vbLf Then iNext += 1
        sRaw = sBuffer.Substring(0, iNext)
        sBuffer = sBuffer.Substring(iNext)
        Return sRaw.Substring(0, iEnd)
    End Function

    Public Function GetDataRaw() As String
        Return sRaw
    End Function

    Public Sub WriteData(ByVal data As String)
        Write(data)
    End Sub
End Class
