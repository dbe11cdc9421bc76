' STAND-IN for the Sealevel SeaMAX library that drives the digital I/O board; the maker's library
' and the board are not here. The connection string names a text file that holds the inputs'
' byte as a number (1 = input 1 set): SM_ReadDigitalInputs reads it into data(0), and a missing
' or unreadable file fails as a board read would, with a negative result.
Imports System.IO
Public Class SeaMAX
    Private sInputFile As String

    Public Function SM_Open(ByVal connection As String) As Integer
        sInputFile = connection
        Return If(File.Exists(connection), 0, -1)
    End Function

    Public Function SM_ReadDigitalInputs(ByVal start As Integer, ByVal count As Integer, ByVal data() As Byte) As Integer
        Try
            data(0) = Byte.Parse(File.ReadAllText(sInputFile).Trim())
            Return 0
        Catch ex As Exception
            Return -1
        End Try
    End Function

    Public Function SM_Close() As Integer
        sInputFile = Nothing
        Return 0
    End Function
End Class
